' Produces a report of orders against shipments and stock on a multi-sheet FarPoint spreadsheet,
' vS1. On load the form fixes a stored procedure name and a layout name, opens that XML layout
' into vS1, fills the filter combos from SQL queries, and writes default dates and header text. A
' search first checks the filters that the active sheet requires. It then calls the procedure with
' every filter value and copies each result row below the template row pROW, colouring total rows
' by their SEL code and banding column 0 in blocks of 60 rows. Picking a department in
' OBJPRCCD_POTCD_NAME sets PRCCD and can swap between the single-department and all-departments
' layouts, which reopens vS1. Printing applies one fixed PrintInfo to the active sheet once the
' report lookup succeeds.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports System.IO
Imports FarPoint.Win.Spread.Model

''' <summary>
''' Report form built on the shared base form. Its overridden tlbMain_Click handles the print
''' button, and every other action is driven by the control events below.
''' </summary>
Public Class P_RPT_PRODOUT_STOCK
    Inherits Calvenex.B_PFP1
    ''' <summary>
    ''' Result row count plus one. DATA_SEARCH01 compares it with 10000, so the extra progress
    ''' display from PRG_SET only starts at 10,000 or more result rows.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' One PrintInfo kept for the form's lifetime. form_print_setting_VS1 rewrites its properties
    ''' on every print and assigns it to the active sheet.
    ''' </summary>
    Dim pi As New PrintInfo
    ''' <summary>
    ''' Layout file name without folder or extension. XML_SET turns it into REPORT_XML\name.xml, and
    ''' form_print_setting_VS1 uses it as the key for SEARCH_REPORT. OBJPRCCD_POTCD_NAME switches it
    ''' between the single-department and all-departments names.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Index of the template data row; the header rows sit above it. Declared As Object, so
    ''' expressions such as pROW + 1 and R &gt; pROW are resolved at run time.
    ''' </summary>
    Dim pROW As Object = 18
    ''' <summary>
    ''' Set to the active sheet index plus one at the start of each search.
    ''' </summary>
    Dim xSUB_GUBUN As Object = ""
    Dim REPORT_GUBN As String = ""
    Dim xGNAME As String
    ''' <summary>
    ''' Height applied to every data row the search adds and, afterwards, to every non-empty row
    ''' from pROW down.
    ''' </summary>
    Dim RHEIGHT As Object = 10
    ''' <summary>
    ''' Stored procedure name set on load and passed to PrcDS by DATA_SEARCH01.
    ''' </summary>
    Dim XPROCEDURE As String
    ''공정1 색소 2 정련 3 PRE셋 4 세니 5 터세리 6 알리 7 멀티찌공
    Dim PRCCD As String = "1"
    ''' <summary>
    ''' PRCCD as it was before the latest picker change. Comparing the two detects a move onto or
    ''' off "0", the only case that reloads the layout. Both start at "1", which matches the
    ''' single-department layout opened on load.
    ''' </summary>
    Dim B_PRCCD As String = "1"

    ''' <summary>
    ''' Order matters here. XML_SET opens the layout file into vS1, which replaces the sheets, so
    ''' the combo setup and the header text that DATA_INIT writes into the active sheet must come
    ''' after it.
    ''' </summary>
    Private Sub P_RPT_PRODOUT_STOCK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ''---------------------------------------------------------------------------------------------------------------------------------------
        XPROCEDURE = "[USP_RPT_PRODOUT_STOCK_VER2]"
        xREPORT_NAME = "F_RPT_PRODOUT_STOCK_YJ"
        ' Adds the form's own name in brackets to the caption.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        XML_SET()
        ''---------------------------------------------------------------------------------------------------------------------------------------
        FORM_INIT()
        DATA_INIT()
    End Sub
    Private Sub FORM_INIT()
        ' Sets the toolbar with two five-entry flag arrays. The second array turns on only the
        ' fifth entry, the same state that btnSearch_Click and vS1_LostFocus restore; tsbMain5 is
        ' the print button in tlbMain_Click.
        M_L_CTRL.TLS_SET(tlsMain, {True,
                                   True,
                                   True,
                                   True,
                                   True},
                             {False,
                              False,
                              False,
                              False,
                              True}, Nothing)
        ''----------------------------------------------------------------------------------------------------------------------------------------------------
        grpCondHide(New Control() {vS1})
        ''----------------------------------------------------------------------------------------------------------------------------------------------------
        grpCond.Visible = False
        ''----------------------------------------------------------------------------------------------------------------------------------------------------
        objSCHK.Data = My.rs.Sel.rsS_RPTSCHK
        ' Starts the check combo on its first item.
        CType(objSCHK.cboText, System.Windows.Forms.ComboBox).SelectedIndex = 0
        ' Default filters: product kinds 0 and 2 checked, kind 1 not. Both origin boxes are
        ' checked, which leaves pCO empty in DATA_SEARCH01 and shows cNATION3 in HEADER_SETTING.
        objPSEL.Item(0) = True
        objPSEL.Item(2) = True
        objORIGIN.Item(0) = True
        objORIGIN.Item(1) = True
        objWCHK.Data = My.rs.Sel.rsS_RPTWCHK
        objWCHK.SelectIndex = 3  '전체
        ''----------------------------------------------------------------------------------------------------------------------------------------------------
        objJSEL.Items.Clear()
        ' Builds the list with a blank-coded "전체" row in front of the real codes. UNION drops
        ' duplicates and ORDER BY kcode sorts the blank code ahead of the others. That row's empty
        ' value is what DATA_SEARCH01 sends as xJSEL when "all" is chosen.
        SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
        SQL &= "SELECT kcode AS kcode, kname FROM LANDENIX.GALVORIA.DBO.t_basic "
        SQL &= " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "
        ' DS01 is a shared dataset field that this form overwrites with each query, so each
        ' binding takes its table right after the query that filled it.
        DS01 = M_G_DB.SqlDS(SQL, cn)
        objJSEL.DataSource = DS01.Tables(0)
        ' Binds by position: column 1 is shown and column 0 is the value.
        objJSEL.DisplayMember = DS01.Tables(0).Columns(1).ToString
        objJSEL.ValueMember = DS01.Tables(0).Columns(0).ToString
        ''-----------------------------------------------------------------------------------------------------------------------------------------------------
        SQL = "SELECT '1' AS CODE,'KR 사업부'  AS NAME UNION ALL "
        SQL &= "SELECT '4' AS CODE,'VN 사업부'  AS NAME UNION ALL "
        SQL &= "SELECT '5' AS CODE,'KR.VN 사업부'  AS NAME  "
        DS01 = M_G_DB.SqlDS(SQL, cn)
        OBJ_OH.DataSource = DS01.Tables(0)
        OBJ_OH.DisplayMember = M_G_FILE.WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString)
        OBJ_OH.ValueMember = DS01.Tables(0).Columns(0).ToString
        '' C/O
        SEARCH_CO()
        ' Prepends "전체" so index 0 means all codes. DATA_SEARCH01 only reads the selection when
        ' the index is above 0.
        objAPPCD_CHK.Data = "전체;" & My.rs.Sel.rsS_APPCDCHK2
        CType(objAPPCD_CHK.cboText, System.Windows.Forms.ComboBox).SelectedIndex = 0
        ''----------------------------------------------------------------------------------------------------------------------------------------------------
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        End If
        '----------------------------------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Loads country codes and adds a synthetic "---" row labelled "전체". The table's default view
    ''' is sorted by KCODE, and "---" sorts ahead of the real codes, so SelectedIndex 0 lands on it.
    ''' DATA_SEARCH01 turns "---" into an empty country argument, and LEFT_HEADER_SET prints "전체"
    ''' for index 0.
    ''' </summary>
    Private Sub SEARCH_CO()
        Try
            ''국가 코드
            SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1' "
            DS01 = M_G_DB.SqlDS(SQL, cn)
            ' With no rows the combo is left unbound; LEFT_HEADER_SET checks DataSource before
            ' reading it.
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim Row As DataRow = DS01.Tables(0).NewRow
                Row("KNAME") = "전체"
                Row("KCODE") = "---"
                DS01.Tables(0).Rows.Add(Row)
                DS01.Tables(0).DefaultView.Sort = "KCODE ASC"
                objCO.cboText.DataSource = DS01.Tables(0)
                objCO.cboText.DisplayMember = "KNAME"
                objCO.cboText.ValueMember = "KCODE"
                objCO.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Any failure is logged and shown. The combo then keeps whatever binding it had.
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the start and end dates to Pub.DAT after JDATE_SET, then writes the header block for
    ''' the current filter state.
    ''' </summary>
    Private Sub DATA_INIT()
        JDATE_SET()
        objDATE.SDATE = STR2DATE(Pub.DAT, "")
        objDATE.EDATE = STR2DATE(Pub.DAT, "")
        ''-----------------------------------------------------------------
        HEADER_SETTING()
    End Sub

    ''' <summary>
    ''' Resets the active sheet to its header plus one empty template row, runs the search only if
    ''' DATA_CHECK passes, and then puts the toolbar back to its idle state whatever the outcome.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        ' Data-only clear, so the template row keeps the formatting that later rows copy from it.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)  ''- HEADER
        ' Clears data and formatting from all old result rows below the template.
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        ' Cuts the sheet down to rows 0 through pROW.
        vS1.ActiveSheet.RowCount = pROW + 1
        If DATA_CHECK() = True Then
            DATA_SEARCH01()
        End If
        TLS_SET(tlsMain, Nothing, {False,
                                       False,
                                       False,
                                       False,
                                       True}, Nothing)
    End Sub

    ''' <summary>
    ''' Shared handler for the lookup buttons. The business unit index is turned into a code first,
    ''' but only the department lookup uses it. Example: with "VN 사업부" (index 1) chosen, the
    ''' department lookup is filtered with "002".
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(sender As System.Object, e As System.EventArgs) Handles objPOTCD.btnTitleClick,
        objTEAM.btnTitleClick, objAREA.btnTitleClick, objPERSON.btnTitleClick, objFILENO.btnTitleClick, objSALESDIVISION.btnTitleClick,
        objSGCODE.btnSelectClick, objPRCCD.btnSelectClick, objBUYER_MULTI.btnSelectClick
        ''---------------------------------------------------------------------  
        Dim bOH As String
        ' Index 0, 1 and 2 give "001", "002" and "XXX", following the order of the unit list built
        ' in FORM_INIT.
        If OBJ_OH.SelectedIndex = 0 Then
            bOH = "001"
        ElseIf OBJ_OH.SelectedIndex = 1 Then
            bOH = "002"
        ElseIf OBJ_OH.SelectedIndex = 2 Then
            bOH = "XXX"
        End If
        ''--------------------------------------------------------------------- 
        If sender.Equals(objAREA.btnTitle) = True Then
            ' Each lookup receives its control, the F1 key, a code-kind constant and the "RPT2"
            ' tag; only the department lookup adds bOH.
            M_L_CODE.OBJ_KCODE_GARRORIX(objAREA, Keys.F1, M_L_VAR.cAREA, "", "RPT2", "", "")
        End If
        If sender.Equals(objPOTCD.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, M_L_VAR.cPOTCD, "", "RPT2", bOH, "")
        End If
        If sender.Equals(objTEAM.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, M_L_VAR.cTEAM, "", "RPT2", "", "")
        End If
        If sender.Equals(objSALESDIVISION.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE(objSALESDIVISION, Keys.F1, M_L_VAR.cSALESDIVISION, "", "")
        End If
        If sender.Equals(objPERSON.btnTitle) = True Then
            M_L_CODE.OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "")
        End If
        If sender.Equals(objAREA.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE(objAREA, Keys.F1, M_L_VAR.cAREA, "", "")
        End If
        ''----------------------------------------------------------
        If sender.Equals(objFILENO.btnTitle) = True Then
            If M_L_CODE.OBJ_FILENO(objFILENO, Keys.Enter, "3", True, "") = True Then
                M_L_CODE.INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same lookups as the button handler, started from a key press in a text box. Each call passes
    ''' Keys.F1 whatever key was pressed, except the file number lookup, which passes Keys.Enter.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(sender As System.Object, e As System.EventArgs) Handles objPOTCD.txtTextKeyDown,
        objTEAM.txtTextKeyDown, objAREA.txtTextKeyDown, objPERSON.txtTextKeyDown, objFILENO.txtTextKeyDown, objSALESDIVISION.txtTextKeyDown
        ''---------------------------------------------------------------------  
        Dim bOH As String
        ' Same index-to-code mapping as in OBJbtn_btnTitleClick.
        If OBJ_OH.SelectedIndex = 0 Then
            bOH = "001"
        ElseIf OBJ_OH.SelectedIndex = 1 Then
            bOH = "002"
        ElseIf OBJ_OH.SelectedIndex = 2 Then
            bOH = "XXX"
        End If

        If sender.Equals(objPOTCD.txtText) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, M_L_VAR.cPOTCD, "", "RPT2", bOH, "")
        End If
        If sender.Equals(objTEAM.txtText) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, M_L_VAR.cTEAM, "", "RPT2", "", "")
        End If
        If sender.Equals(objSALESDIVISION.txtText) = True Then
            M_L_CODE.OBJ_KCODE(objSALESDIVISION, Keys.F1, M_L_VAR.cSALESDIVISION, "", "")
        End If
        If sender.Equals(objAREA.txtText) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objAREA, Keys.F1, M_L_VAR.cAREA, "", "RPT2", "", "")
        End If
        If sender.Equals(objPERSON.txtText) = True Then
            M_L_CODE.OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "")
        End If
        If sender.Equals(objFILENO.txtText) = True Then
            If M_L_CODE.OBJ_FILENO(objFILENO, Keys.Enter, "3", True, "") = True Then
                M_L_CODE.INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hands spreadsheet key handling to the shared M_SPREAD routine.
    ''' </summary>
    Private Sub vS1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        M_SPREAD.vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim nRow As Integer = e.Row
        Dim nCol As Integer = e.Column
        If sender.Equals(vS1) = True Then
            Dim nButton As System.Windows.Forms.MouseButtons = e.Button
        End If
    End Sub
    ''' <summary>
    ''' While the grid has focus, the third toolbar flag is turned on as well as the fifth.
    ''' </summary>
    Private Sub vS1_GotFocus(sender As Object, e As System.EventArgs)
        Dim nRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        TLS_SET(tlsMain, Nothing, {False,
                                   False,
                                   True,
                                   False,
                                   True}, Nothing)
    End Sub
    ''' <summary>
    ''' Puts the toolbar back to the idle state where only the fifth flag is on.
    ''' </summary>
    Private Sub vS1_LostFocus(sender As Object, e As System.EventArgs)
        ''---------------------------------------------------------------------------------------------------------------------------------------------
        TLS_SET(tlsMain, Nothing, {False,
                                       False,
                                       False,
                                       False,
                                       True}, Nothing)
        ''----------------------------------------------------------------------------------------------------------------------------------------------------        
    End Sub
    ''' <summary>
    ''' Applies the signature image and fixed size and position to rectangle1 on the newly active
    ''' sheet. Unlike XML_SET it does not test for the shape first, so it relies on each sheet in
    ''' the layout having rectangle1.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(sender As Object, e As System.EventArgs) Handles vS1.ActiveSheetChanged
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.PNG"))
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        ' 276 by 63 at (851, 26), the same values XML_SET applies.
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
    End Sub

    ''' <summary>
    ''' Department picker. Indexes 1 to 7 set PRCCD to "1" to "7", and any other index, including 8,
    ''' sets "0". Only index 1 leaves objWCHK editable; every other choice locks it at index 1. The
    ''' layout is reloaded only when PRCCD crosses between "0" and non-"0".
    ''' </summary>
    Private Sub OBJPRCCD_POTCD_NAMESELECTINDEXCHANGED(sender As Object, e As EventArgs) Handles OBJPRCCD_POTCD_NAME.SelectIndexChange
        objWCHK.Enabled = False
        If Me.OBJPRCCD_POTCD_NAME.SelectIndex = 1 Then  '' 원사부
            PRCCD = "1"
            objWCHK.Enabled = True
        ElseIf Me.OBJPRCCD_POTCD_NAME.SelectIndex = 2 Then  '' 편직부
            PRCCD = "2"
            objWCHK.SelectIndex = 1  '완료 고정 
        ElseIf Me.OBJPRCCD_POTCD_NAME.SelectIndex = 3 Then  ''염색부
            PRCCD = "3"
            objWCHK.SelectIndex = 1  '완료 고정 
        ElseIf Me.OBJPRCCD_POTCD_NAME.SelectIndex = 4 Then  ''날염부
            PRCCD = "4"
            objWCHK.SelectIndex = 1  '완료 고정 
        ElseIf Me.OBJPRCCD_POTCD_NAME.SelectIndex = 5 Then  ''가공부
            PRCCD = "5"
            objWCHK.SelectIndex = 1  '완료 고정 
        ElseIf Me.OBJPRCCD_POTCD_NAME.SelectIndex = 6 Then  ''검사부
            PRCCD = "6"
            objWCHK.SelectIndex = 1  '완료 고정 
        ElseIf Me.OBJPRCCD_POTCD_NAME.SelectIndex = 7 Then  ''완성부
            PRCCD = "7"
            objWCHK.SelectIndex = 1  '완료 고정 
        Else
            PRCCD = "0"               ''전체
            objWCHK.SelectIndex = 1  '완료 고정 
        End If

        ' Worked cases: from index 3 to 8 the code goes "3" to "0" and the all-departments layout
        ' opens; from 8 to 2 the code goes "0" to "2" and the single layout returns; from 2 to 5
        ' nothing reloads. Each reload reopens vS1, so any results on screen are lost.
        If B_PRCCD <> "0" Then
            '오버해서  > 전체로 바뀔때만 
            If PRCCD = "0" Then
                xREPORT_NAME = "F_RPT_PRODOUT_STOCK_ALL_YJ"
                XML_SET()
            End If
        Else
            If PRCCD <> "0" Then
                xREPORT_NAME = "F_RPT_PRODOUT_STOCK_YJ"
                XML_SET()

            End If
        End If


        ' Saved for the next change. Without it every move would look like a move from the initial
        ' "1".
        B_PRCCD = PRCCD

    End Sub
    ''' <summary>
    ''' Runs the procedure with the current filters and fills the active sheet from row pROW. Each
    ''' result row gets a copy of the template row. Column 0 gets a running group number, and the
    ''' other columns read result columns shifted by the SEL column's position. Total rows are
    ''' recognised by SEL and restyled. Returns False on an empty result or an error, and True after
    ''' a full fill.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            ''----------------------------------------------------------------------------------------------------------------------------------------------------        
            Dim RXDTA As DataRow = Nothing
            Dim R As Integer = 0
            ' Layout stays suspended during the fill. The empty-result path, the normal end and
            ' the exception handler all call ResumeLayout.
            vS1.SuspendLayout()
            ProgressBar1.Visible = True
            PanelP11.Visible = True
            Dim C As Integer = 0
            ' Number of 60-row bands closed so far; its parity decides whether a band's column 0
            ' text gets a trailing space.
            Dim RC As Integer = 0                       '** 구분 
            ' Position of the SEL column in the result. Sheet column C reads result column AC + C.
            ' Example: with SEL at result index 2, sheet column 1 shows result column 3.
            Dim AC As Integer = 0                       '** AC 
            Dim xSpace As String = ""
            ' Group number written into column 0; it starts at 1 and grows when a new detail group
            ' begins.
            Dim RCNT As Integer = 1
            Dim SEL00 As String = "0"                   '*** 정작지
            Dim SEL01 As String = "0"                   '*** 샘플 
            Dim SEL02 As String = "0"                   '*** 가작지
            Dim pCO As String = ""                      '원산지
            '' 정작지
            Dim XCELL As String = ""                    ''= 공정 CODE저장 
            ' First row of the current 60-row band.
            Dim SROW5 As Integer = pROW
            Dim xJSEL As String
            Dim xAPPCD As String
            ''----------------------------------------------------------------------------------------------------------------------------------------------------


            xSUB_GUBUN = vS1.ActiveSheetIndex + 1
            ' Each product-kind checkbox becomes a "1" or "0" string argument.
            If objPSEL.Item(0) = True Then
                SEL00 = "1"
            Else
                SEL00 = "0"
            End If
            If objPSEL.Item(1) = True Then
                SEL01 = "1"
            Else
                SEL01 = "0"
            End If
            If objPSEL.Item(2) = True Then
                SEL02 = "1"
            Else
                SEL02 = "0"
            End If

            ' Origin code: "1" when only the first box is checked, "2" when only the second is.
            ' Both or neither give an empty string.
            If objORIGIN.Item(0) = True And objORIGIN.Item(1) = False Then
                pCO = "1"
            End If
            If objORIGIN.Item(0) = False And objORIGIN.Item(1) = True Then
                pCO = "2"
            End If
            Dim xOrdChk As String = ""
            ' Index 1 gives "001", index 2 gives "002" and index 3 gives empty. Any other index
            ' only shows a message; the search still runs with an empty code.
            If objOrdChk.SelectIndex = 1 Then
                xOrdChk = "001"
            ElseIf objOrdChk.SelectIndex = 2 Then
                xOrdChk = "002"
            ElseIf objOrdChk.SelectIndex = 3 Then
                xOrdChk = ""
            Else
                MsgBox("[구분]을 체크하여 주십시오")
            End If
            ''---------------------------------------------------------------------------------------------------------------------------------------
            If objJSEL.SelectedIndex >= 0 Then
                xJSEL = objJSEL.SelectedValue.ToString
            End If
            ''-----------------------------------------------------
            If objAPPCD_CHK.cboText.SelectedIndex > 0 Then
                xAPPCD = IIf(objAPPCD_CHK.cboText.SelectedItem = "미정", "", objAPPCD_CHK.cboText.SelectedItem)
            End If
            ''-----------------------------------------------------
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1
            Dim xOH As String = ""
            ' Unit value "1" (or "2"/"3") sends "000000", "4" sends "000010", and "5" (KR.VN)
            ' sends empty. The raw unit value is also passed further down.
            If OBJ_OH.SelectedValue = "1" Or OBJ_OH.SelectedValue = "2" Or OBJ_OH.SelectedValue = "3" Then
                xOH = "000000"
            ElseIf OBJ_OH.SelectedValue = "4" Then
                xOH = "000010"
            Else
                xOH = ""
            End If
            ' Arguments are positional and must match the procedure's parameter order. Single
            ' quotes in the three multi-select SQL fragments are doubled before sending. The "---"
            ' all-countries row is sent as empty, and the sheet index is passed twice in different
            ' forms (as a number and inside the gubun value set above).
            DS01 = M_G_DB.PrcDS(XPROCEDURE, TMS_cn3,
                M_G_CONV.DATE2STR(Me.objDATE.SDATE), M_G_CONV.DATE2STR(Me.objDATE.SDATE), Me.objAREA.Code, Me.objPOTCD.Code,
                Me.objTEAM.Code, Me.objPERSON.Code, Me.objFILENO.Code, Me.objSTNO.Data, SEL00, SEL01, SEL02,
                Me.objWCHK.SelectIndex, "3", Me.objPRCCD.Checked, Replace(Me.objPRCCD.SQL, "'", "''"),
                "0", PRCCD, Me.objSGCODE.Checked, Replace(Me.objSGCODE.SQL, "'", "''"), "", "", Me.objBUYER_MULTI.Checked, Replace(Me.objBUYER_MULTI.SQL, "'", "''"),
                objSCHK.cboText.SelectedIndex, pCO,
                xJSEL, "1", xOrdChk, Me.objWDCD.Code, Me.objOccur.SelectIndex, xOH, Me.OBJ_OH.SelectedValue, Replace(Me.objCO.cboText.SelectedValue, "---", ""), vS1.ActiveSheetIndex,
                "3", Me.objSALESDIVISION.Code)
            ' No rows: hides progress, resumes layout, tells the user, rewrites the header and
            ' returns False, leaving the sheet with just the cleared template.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                HEADER_SETTING()
                Return False
            Else
                ''----------------------------------------------------------------------------------------------------------------------------------------------------------
                Dsu01 = DS01.Tables(0).Rows.Count + 1
                If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)
                ''----------------------------------------------------------------------------------------------------------------------------------------------------------
                ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
                R = pROW
                AC = DS01.Tables(0).Columns.IndexOf("SEL")
                ''----------------------------------------------------------------------------------------------------------------------------------------------------------
                vS1.ActiveSheet.ClearRange(R, 0, 1, vS1.ActiveSheet.ColumnCount, True)  ''- HEADER
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 0, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
                ' Always merges equal neighbouring cells in column 0. Restricted merges columns 1
                ' to 3 only inside runs already merged in the column to their left, so equal
                ' values cannot merge across different groups.
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)  '' 차이난 내용이지만 한줄로 표시 
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)  ''차이  ''Control
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)  ''원산지
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)  '' BUYER
                ''
                ''진행과 완료만 인경우 
                If OBJPRCCD_POTCD_NAME.SelectIndex <> 8 Then

                    If vS1.ActiveSheetIndex = 4 Then  '' S # 그룹화 
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)  ''COLOR NAME
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)  '' COLOR CODE
                    Else
                        If vS1.ActiveSheetIndex = 5 Then  ''편직부만 
                            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)  ''COLOR NAME
                            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)  '' COLOR CODE
                        End If
                    End If
                Else
                    If vS1.ActiveSheetIndex = 3 Then  ''완성부 
                        vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)  ''COLOR NAME
                    Else
                        If vS1.ActiveSheetIndex = 4 Then  ''완성부 
                            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)  ''COLOR NAME
                            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)  '' COLOR CODE
                            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)  '' COLOR CODE
                        Else
                            If vS1.ActiveSheetIndex = 5 Then  ''완성부 
                                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)  ''COLOR NAME
                                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)  '' COLOR CODE
                                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)  '' COLOR CODE
                            End If
                        End If
                    End If
                End If
                ' One pass per result row; R is the sheet row being written and goes up by one per
                ' result row.
                For Each RXDTA In DS01.Tables(0).Rows
                    PRG_VALUE(prg, R + 1)
                    '' '' --------------------------------------------------------------
                    If ProgressBar1.Maximum > R Then
                        ProgressBar1.Value = R + 1
                    End If
                    ''--------------------------------------------------------------
                    If R = pROW Then
                        setData(vS1, 0, R, RCNT, "", False)
                    End If
                    ' '''--------------------------------------------------------------

                    If R > pROW And _
                        XCELL <> Trim(RXDTA(AC + 1)) And _
                        RXDTA("SEL") = 1 Then
                        RCNT = RCNT + 1
                    End If
                    '' --------------------------------------------------------------
                    If R > pROW Then
                        vS1.ActiveSheet.AddRows(R, 1)
                        vS1.ActiveSheet.SetRowHeight(R, RHEIGHT)
                        vS1.ActiveSheet.CopyRange(pROW, 0, R, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                        vS1.ActiveSheet.ClearRange(R, 0, 1, vS1.ActiveSheet.ColumnCount, True)  '''''''''''''''''''- HEADER
                        setData(vS1, 0, R, RCNT, "", False)
                    End If
                    ''--------------------------------------------------------------
                    For C = 1 To vS1.ActiveSheet.ColumnCount - 1
                        ' Blank values are written as a single space rather than left empty.
                        If Trim(RXDTA(C + AC)) = "" Then
                            setData(vS1, C, R, " ", "", False)
                        Else
                            ' Numbers are coloured by sign. Negatives are red. Positives are blue
                            ' with a leading "+" only when the header cell just above the template
                            ' in that column contains "차이"; otherwise they are black. Zero is
                            ' written on total rows but left blank on detail rows (SEL = 1).
                            ' Example: a 0 on a SEL 3 row shows "0", and on a SEL 1 row the cell
                            ' stays empty.
                            If IsNumeric(RXDTA(C + AC)) = True Then
                                If RXDTA(C + AC) < 0 Then
                                    setData(vS1, C, R, Trim(RXDTA(C + AC)), "", False)
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, C, R, C).ForeColor = Color.Red
                                Else
                                    If RXDTA(C + AC) > 0 And InStr(CStr(getData(vS1, C, pROW - 1)), "차이") Then
                                        setData(vS1, C, R, "+" & Trim(RXDTA(C + AC)), "", False)
                                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, C, R, C).ForeColor = Color.Blue
                                    Else
                                        If RXDTA(C + AC) > 0 Then
                                            setData(vS1, C, R, Trim(RXDTA(C + AC)), "", False)
                                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, C, R, C).ForeColor = Color.Black
                                        Else
                                            If Not (RXDTA(C + AC) = 0 And RXDTA("SEL") = 1) Then
                                                setData(vS1, C, R, Trim(RXDTA(C + AC)), "", False)
                                            End If
                                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, C, R, C).ForeColor = Color.Black
                                        End If
                                    End If
                                End If
                            Else
                                ' Non-numeric values are written trimmed, with the colour taken
                                ' from the template.
                                setData(vS1, C, R, Trim(RXDTA(C + AC)), "", False)
                            End If
                        End If
                    Next
                    ''---------------------------------------------------------- 
                    If Trim(RXDTA("SEL")) = "2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 4, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 4, R, 4).HorizontalAlignment = CellHorizontalAlignment.Center
                        If vS1.ActiveSheetIndex = 3 Then
                            setData(vS1, 4, R, "담당계", "", False)
                        ElseIf vS1.ActiveSheetIndex = 4 Then
                            setData(vS1, 4, R, "S/#계", "", False)
                        End If
                    ElseIf Trim(RXDTA("SEL")) = "3" Then
                        ' Sheet 5 has fewer leading key columns in the single layout, so its S#
                        ' total label sits in column 2 there and in column 3 in the
                        ' all-departments layout.
                        If vS1.ActiveSheetIndex = 5 And OBJPRCCD_POTCD_NAME.SelectIndex <> 8 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 2, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT9_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 2, R, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 2, R, "S/#계", "", False)
                        ElseIf vS1.ActiveSheetIndex = 5 And OBJPRCCD_POTCD_NAME.SelectIndex = 8 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 3, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT9_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 3, R, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 3, R, "S/#계", "", False)
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 3, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT9_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 3, R, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 3, R, "계", "", False)
                        End If
                    ElseIf Trim(RXDTA("SEL")) = "4" Then
                        If vS1.ActiveSheetIndex = 5 And OBJPRCCD_POTCD_NAME.SelectIndex <> 8 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 0, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 0, R, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 0, R, "        ", "", False)
                            setData(vS1, 1, R, "소 계", "", False)
                        ElseIf vS1.ActiveSheetIndex = 5 And OBJPRCCD_POTCD_NAME.SelectIndex = 8 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 2, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 2, R, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 2, R, "소 계", "", False)
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 2, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 2, R, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 2, R, "소 계", "", False)
                        End If
                    ElseIf Trim(RXDTA("SEL")) = "6" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 0, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 1, R, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, 0, R, "", "", False)
                        setData(vS1, 1, R, "합 계", "", False)
                    ElseIf Trim(RXDTA("SEL")) = "7" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 0, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT13_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 1, R, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, 0, R, "  ", "", False)
                    ElseIf Trim(RXDTA("SEL")) = "8" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 0, R, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(R, 1, R, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, 0, R, "    ", "", False)
                        setData(vS1, 1, R, "전체합계", "", False)
                    End If
                    ''---------------------------------------------------------- 
                    XCELL = Trim(RXDTA(AC + 1))
                    ''----------------------------------------------------------
                    ''5 또는 10 건 단위로 COMMA
                    If R > pROW And (R - pROW + 1) Mod 60 = 0 Then
                        xSpace = ""
                        If RC Mod 2 = 0 Then
                            xSpace = " "
                            For C = SROW5 To R
                                setData(vS1, 0, C, getData(vS1, 0, C) & xSpace, "", False)
                            Next
                        Else
                            For C = SROW5 To R
                                setData(vS1, 0, C, getData(vS1, 0, C), "", False)
                            Next
                        End If
                        SROW5 = R + 1
                        RC = RC + 1
                    End If
                    R = R + 1
                Next
                ''소계 처리 
                If R > pROW Then
                    xSpace = ""
                    If RC Mod 2 = 0 Then
                        xSpace = " "
                        For C = SROW5 To R - 1
                            setData(vS1, 0, C, getData(vS1, 0, C) & xSpace, "", False)
                        Next
                    Else
                        For C = SROW5 To R - 1
                            setData(vS1, 0, C, getData(vS1, 0, C), "", False)
                        Next
                    End If
                    SROW5 = R + 1
                    RC = RC + 1
                End If
                ''---------------------------------------------------------------------------------------------------------------------------------------
                For R = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                    vS1.ActiveSheet.SetRowHeight(R, RHEIGHT)
                Next
            End If

            ''----------------------------------------------------------------------------------------------------------------------------------------------------------
            HEADER_SETTING()
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            ''----------------------------------------------------------------------------------------------------------------------------------------------------------
            SPR_END(vS1)
            ''----------------------------------------------------------------------------------------------------------------------------------------------------------
            Return True
        Catch ex As Exception
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the report title into the active sheet, after refreshing the left-side criteria block
    ''' through LEFT_HEADER_SET. The title's column depends on the sheet and layout, and its font
    ''' size depends on the title's length.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional xTITLE As String = "")
        ''----------------------------------------------------------------------------------------------------------------------------------------------------------    
        ''---------------------------------------------------------------------------------------------------------------------------------------
        Dim Title As String
        Dim PSELL As String
        ''--------------------------------------------------------------------------------------------------------------------------------------------
        Dim xSTNO As String = objSTNO.Data
        ''----------------------------------------------------------------------------------------------------------------------------------------------------------
        Title = "입고 현황"
        ''----------------------------------------------------------------------------------------------------------------------------------------------------            
        ''-----------------------------------------------------------------------------
        If objPSEL.Item(1) = True Then
            If PSELL = "" Then
                PSELL = PSELL & M_L_VAR.cPSEL_DTAIL2
            Else
                PSELL = PSELL & "." & M_L_VAR.cPSEL_DTAIL2
            End If
        End If
        ''-----------------------------------------------------------------------------
        If objPSEL.Item(0) = True Or objPSEL.Item(2) = True Then
            If PSELL = "" Then
                PSELL = PSELL & M_L_VAR.cPSEL_DTAIL1
            Else
                PSELL = PSELL & "." & M_L_VAR.cPSEL_DTAIL1
            End If
        End If
        ''-----------------------------------------------------------------------------
        '' 원산지
        Dim PSELN As String
        If objORIGIN.Item(0) = True And objORIGIN.Item(1) = False Then
            PSELN = cNATION1
        End If
        If objORIGIN.Item(0) = False And objORIGIN.Item(1) = True Then
            PSELN = cNATION2
        End If
        If objORIGIN.Item(0) = True And objORIGIN.Item(1) = True Then
            PSELN = cNATION3
        End If
        ''-----------------------------------------------------------------------------

        LEFT_HEADER_SET()
        Dim xROW_END As Integer
        Dim xROW_S As Integer
        Dim xROW As Integer
        ' The title always goes in row 10. Its column is 4 for sheets 0 to 3 in both layouts. In
        ' the all-departments layout (index 8) it is 3 for sheets 4 and 5; otherwise sheet 4 uses
        ' 3 and sheet 5 uses 2. Any other sheet index leaves it at 0.
        xROW = 10
        If OBJPRCCD_POTCD_NAME.SelectIndex = 8 Then
            If vS1.ActiveSheetIndex = 0 Or vS1.ActiveSheetIndex = 1 Or vS1.ActiveSheetIndex = 2 Then
                xROW_END = 4
            Else
                If vS1.ActiveSheetIndex = 3 Then
                    xROW_END = 4
                Else
                    If vS1.ActiveSheetIndex = 4 Or vS1.ActiveSheetIndex = 5 Then
                        xROW_END = 3
                    End If
                End If
            End If
        Else
            If vS1.ActiveSheetIndex = 0 Or vS1.ActiveSheetIndex = 1 Or vS1.ActiveSheetIndex = 2 Or vS1.ActiveSheetIndex = 3 Then
                xROW_END = 4
            Else
                If vS1.ActiveSheetIndex = 5 Then
                    xROW_END = 2
                Else
                    If vS1.ActiveSheetIndex = 4 Then
                        xROW_END = 3
                    End If
                End If
            End If
        End If
        ''--------------------------------------------------------------------------
        Dim ROUTYN As String = ""
        Dim RHOLD As String = ""
        Dim POTCDNM As String = ""
        ''--------------------------------------------------------------------------
        If OBJPRCCD_POTCD_NAME.SelectIndex = 1 Then
            POTCDNM = "원사부"
        ElseIf OBJPRCCD_POTCD_NAME.SelectIndex = 2 Then
            POTCDNM = "편직부"
        ElseIf OBJPRCCD_POTCD_NAME.SelectIndex = 3 Then
            POTCDNM = "염색부"
        ElseIf OBJPRCCD_POTCD_NAME.SelectIndex = 4 Then
            POTCDNM = "날염부"
        ElseIf OBJPRCCD_POTCD_NAME.SelectIndex = 5 Then
            POTCDNM = "가공부"
        ElseIf OBJPRCCD_POTCD_NAME.SelectIndex = 6 Then
            POTCDNM = "검사부"
        ElseIf OBJPRCCD_POTCD_NAME.SelectIndex = 7 Then
            POTCDNM = "완성부"
        Else
            POTCDNM = "생산부"
        End If
        ''---------------------------------------------------------------------------
        ROUTYN = objPERSON.Data
        ' Builds the qualifier. The department name comes first. The business unit text is added
        ' only when no department is chosen, followed by the department, team, division and person
        ' when set, and "S#" with objSTNO when a file number is chosen.
        RHOLD = " " & POTCDNM & IIf(objPOTCD.Data <> "", "", " " & OBJ_OH.Text) & IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, "") & IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & IIf(objSALESDIVISION.Code <> "", " " & objSALESDIVISION.Data, "") & IIf(ROUTYN <> "", " " & ROUTYN, "") & IIf(objFILENO.Data <> "", " S#" & xSTNO, "")
        ''--------------------------------------------------------------------------

        Title = "오더대비 출고.재고 전체체크"

        ' The whole title is product kinds, then the converted qualifier, then the fixed title
        ' text.
        setData(vS1, xROW_END, xROW, PSELL & IIf(RHOLD <> "", M_G_FILE.WORDCONV_LAN(RHOLD), "") & " " & Title, "", False)
        ''-----------------------------------------------------------------------------
        Dim LLEN As Integer = 0
        LLEN = Len(getData(vS1, xROW_END, xROW))
        If LLEN >= 40 Then
            LLEN = LLEN - 40
            xROW_S = LLEN \ 7
        End If
        ''-----------------------------------------------------------------------------
        Dim CELL As Cell = vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, xROW_END)
        CELL.HorizontalAlignment = CellHorizontalAlignment.Center
        CELL.VerticalAlignment = CellVerticalAlignment.Bottom
        ' Font size comes from the title's length through REPORT_HEADER_FONT_SIZE, so longer
        ' titles can get a different size; the style is bold and underlined.
        CELL.Font = New System.Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, xROW_END, xROW))), System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold)
    End Sub
    ''' <summary>
    ''' Fills rows 0 to 14 of column 0 with "label : value" lines describing the current filters,
    ''' greys out four of them, and sets the block's font. HEADER_SETTING calls it on load, after an
    ''' empty search and after each search.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim RESULT As String = ""
        Dim Title As String
        Dim Title_OC As String
        Dim PSELL As String
        Dim PSELN As String = ""
        ' Rows 0 to 4 are left-aligned here; the full block is aligned again at the end.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left
        ''--------------------------------------------------------------
        If objOccur.SelectIndex <> 1 Then
            ' objOccur index 2 gives cOCCUR2, index 1 gives nothing, and any other index gives
            ' cOCCUR3.
            Title_OC = If(objOccur.SelectIndex = 2, cOCCUR2, cOCCUR3)
        Else
            Title_OC = vbNullString
        End If
        ''------------------------------------------------------------------
        If objWCHK.SelectIndex = 1 Then
            Title = cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            Title = cWCHK2
        Else
            Title = cWCHK3
        End If
        ''-----------------------------------------------------------------------------
        If objPSEL.Item(0) = True Then
            If PSELL = "" Then
                PSELL = PSELL & cPsel1
            Else
                PSELL = PSELL & "." & cPsel1
            End If
        End If
        ''-----------------------------------------------------------------------------
        If objPSEL.Item(2) = True Then
            If PSELL = "" Then
                PSELL = PSELL & cPsel2
            Else
                PSELL = PSELL & "." & cPsel2
            End If
        End If
        ''-----------------------------------------------------------------------------
        If objCO.cboText.SelectedIndex = 1 Then
            PSELN = cNATION1
        ElseIf objCO.cboText.SelectedIndex > 1 Then
            PSELN = cNATION2
        Else
            PSELN = cNATION3
        End If
        ''-----------------------------------------------------------------------------
        ''' 출고는 구매출고 구분없음.
        If objOrdChk.SelectIndex = 1 Then
            RESULT = cOSEL1
        ElseIf objOrdChk.SelectIndex = 2 Then
            RESULT = cOSEL2
        ElseIf objOrdChk.SelectIndex = 3 Then
            RESULT = cOSEL3
        Else
            MsgBox("[구분]을 체크하여 주십시오")
        End If
        ''-----------------------------------------------------------------------------
        Dim gNATION As String
        ' When the country combo is bound, index 0 shows "전체" and any other index shows the row's
        ' kname. When it is unbound, gNATION stays Nothing.
        If IsNothing(objCO.cboText.DataSource) = False Then
            gNATION = IIf(objCO.cboText.SelectedIndex > 0, objCO.cboText.SelectedItem("kname"), "전체")
        End If
        setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & cLeftHeader1, "", False)
        setData(vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE, ""), "", False)
        setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(SQLServer_Now_Word()), "", False)
        ' Shows cADMIN instead of the user's name when Pub.SAN equals cPEACESAN.
        setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)
        setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & cSALES1, "", False)
        setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : " & PSELN, "", False)
        ' A blank code (the "전체" row) shows cJSEL3; any other selection shows the item's text.
        ' This line needs objJSEL to have a selected value.
        setData(vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & IIf(objJSEL.SelectedValue.ToString <> "", " " & M_G_FILE.WORDCONV_LAN(objJSEL.Text), cJSEL3), "", False)
        setData(vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & RESULT, "", False)
        setData(vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_G_FILE.WORDCONV_LAN(PSELL), "", False)
        setData(vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & cWSEL3, "", False)
        setData(vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & Title, "", False)
        setData(vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & cSCHK3, "", False)

        setData(vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & cOCCUR3, "", False)
        setData(vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & cDTL3, "", False)
        '
        setData(vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : " & gNATION, "", False)
        ' Rows 5, 7, 11 and 14 are greyed out.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        ' Sets the font to size 4 for all fifteen lines. Because this runs after each header
        ' refresh, it overrides the size 4.5 that XML_SET sets on rows 0 to 10.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub
    ''' <summary>
    ''' Checks the filters each sheet requires. Sheet 0 needs nothing. Sheets 1 to 5 reject unit
    ''' values "3" and "5" (the combined KR.VN unit). Each higher sheet then needs one more filter:
    ''' sheet 2 the department, sheet 3 adds the team, sheet 4 the division, sheet 5 the person.
    ''' Example: sheet 4 with department and team but no division shows the division message and
    ''' returns False.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            ''----------------------------------------------------------------- 
            ''---------------------------------------------------------------------------------------------------------------------------------------            
            If vS1.ActiveSheetIndex <> 0 Then
                If vS1.ActiveSheetIndex = 1 Then
                    If OBJ_OH.SelectedValue = "3" Or OBJ_OH.SelectedValue = "5" Then
                        MsgBox("[사업부]를 선택하여 주십시오")
                        Return False
                    End If
                    ''-------------------------------------------------------------------------------------------------------------------------
                ElseIf vS1.ActiveSheetIndex = 2 Then
                    If OBJ_OH.SelectedValue = "3" Or OBJ_OH.SelectedValue = "5" Then
                        MsgBox("[사업부]를 선택하여 주십시오")
                        Return False
                    Else
                        If objPOTCD.Code = "" Then
                            MsgBox("[부서]를 선택하여 주십시오")
                            Return False
                        End If
                    End If
                    ''-------------------------------------------------------------------------------------------------------------------------
                ElseIf vS1.ActiveSheetIndex = 3 Then
                    If OBJ_OH.SelectedValue = "3" Or OBJ_OH.SelectedValue = "5" Then
                        MsgBox("[사업부]를 선택하여 주십시오")
                        Return False
                    Else
                        If objPOTCD.Code = "" Then
                            MsgBox("[부서]를 선택하여 주십시오")
                            Return False
                        End If
                        If objTEAM.Code = "" Then
                            MsgBox("[팀]를 선택하여 주십시오")
                            Return False
                        End If
                    End If
                    ''-------------------------------------------------------------------------------------------------------------------------
                ElseIf vS1.ActiveSheetIndex = 4 Then
                    If OBJ_OH.SelectedValue = "3" Or OBJ_OH.SelectedValue = "5" Then
                        MsgBox("[사업부]를 선택하여 주십시오")
                        Return False
                    Else
                        If objPOTCD.Code = "" Then
                            MsgBox("[부서]를 선택하여 주십시오")
                            Return False
                        End If
                        If objTEAM.Code = "" Then
                            MsgBox("[팀]를 선택하여 주십시오")
                            Return False
                        End If
                        If objSALESDIVISION.Code = "" Then
                            MsgBox("[과]를 선택하여 주십시오")
                            Return False
                        End If
                    End If
                    ''-------------------------------------------------------------------------------------------------------------------------
                ElseIf vS1.ActiveSheetIndex = 5 Then
                    If OBJ_OH.SelectedValue = "3" Or OBJ_OH.SelectedValue = "5" Then
                        MsgBox("[사업부]를 선택하여 주십시오")
                        Return False
                    Else
                        If objPOTCD.Code = "" Then
                            MsgBox("[부서]를 선택하여 주십시오")
                            Return False
                        End If
                        If objTEAM.Code = "" Then
                            MsgBox("[팀]를 선택하여 주십시오")
                            Return False
                        End If
                        If objSALESDIVISION.Code = "" Then
                            MsgBox("[과]를 선택하여 주십시오")
                            Return False
                        End If
                        If objPERSON.Code = "" Then
                            MsgBox("[담당]를 선택하여 주십시오")
                            Return False
                        End If
                    End If
                    ''-------------------------------------------------------------------------------------------------------------------------
                End If
            End If
            ''---------------------------------------------------------------------------------------------------------------------------------------            
            Return True
        Catch ex As Exception
            ' An error counts as a failed check, so no search runs.
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only tsbMain5 acts: it sets up printing and prints the active sheet. The print still runs if
    ''' form_print_setting_VS1 exits early because the report lookup failed.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim nRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        ''------------------------------------------------------------------------------------------------------------------------------------------            
        If btn.Equals(tsbMain5) = True Then
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub
    ''' <summary>
    ''' Errors from opening the file are shown, not thrown, so XML_SET carries on with whatever vS1
    ''' held before.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim strFileName As String = filename
        Try
            vS1.Open(strFileName)
        Catch ex As Exception
            MsgBoxEx(ex.Message, 0, Nothing, Nothing, Nothing, "", "", "").ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the current layout from the REPORT_XML folder under the program folder; it does
    ''' nothing when that folder is missing. After opening, it clears everything from the template
    ''' row down, stops users inserting sheet tabs, and sets up the signature shape and header font
    ''' on the active sheet.
    ''' </summary>
    Private Sub XML_SET()
        Dim xFileName As String = ""
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\REPORT_XML\") = True Then
            xFileName = System.Windows.Forms.Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If xFileName = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            ' Example: the name F_RPT_PRODOUT_STOCK_YJ opens
            ' REPORT_XML\F_RPT_PRODOUT_STOCK_YJ.xml.
            xFileName = xFileName & ".xml"
            OpenSpreadFile(xFileName)
            ''----------------------------------------------------------------------------
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)  ''- HEADER
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            vS1.TabStripInsertTab = False
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New System.Drawing.Font("굴림", 4.5)
            ''----------------------------------------------------------------------------            
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                ' Fixed 276 by 63 size at (851, 26), matching vS1_ActiveSheetChanged, so the
                ' signature looks the same on every sheet.
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
            End If
            ''-----------------------------------------------------------------------------
        End If
    End Sub
    ''' <summary>
    ''' Looks up print settings for this layout by name and stops if none are found. Otherwise it
    ''' builds smart-print rules and fills pi, taking margins, repeated rows, orientation and
    ''' centring from D_REPORT, and makes pi the active sheet's PrintInfo.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            ' Doubles single quotes in the layout name before putting it into the WHERE text.
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then Exit Sub
            Dim rules As New SmartPrintRulesCollection()
            ' Scale rule from 1.0 down to 0.1 in 0.01 steps, plus best-fit columns and landscape,
            ' applied in that order when smart printing needs them.
            rules.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
            rules.Add(New BestFitColumnRule(ResetOption.None))
            rules.Add(New LandscapeRule(ResetOption.None))
            ''--------------------------------------------------------------------------------------------------------------------
            pi.SmartPrintRules = rules
            ''--------------------------------------------------------------------------------------------------------------------
            With pi
                .ZoomFactor = 1.0F
                .FirstPageNumber = 1
                .PrintType = PrintType.CellRange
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
                .ShowColumnFooter = PrintHeader.UseSpreadDefault
                .ShowColumnFooterEachPage = True
                .ShowTitle = PrintTitle.Hide
                .ShowSubtitle = PrintTitle.Hide
                ' ShowPrintDialog is set here and again at the end of this block; the later True
                ' is the value that takes effect.
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                ' Smart print is held to one page wide and up to 500 pages tall, so wide sheets
                ' shrink instead of splitting across pages.
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.[New]
                .PdfWriteTo = PdfWriteTo.File
                .Margin.Left = 3
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING
                ' Footer codes: /r aligns right, /fz"6" sets font size 6, and /p and /pc print the
                ' page number and page count, as "Page 2 of 5".
                .Footer = "/r /fz" & """" & "6" & """" & " Page /p of /pc"
                .ShowPrintDialog = True
            End With
            ''Print Default 지정
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
            ''----------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            ' Errors are logged and the print call in tlbMain_Click still follows.
            MsgLogBox(ex)
        End Try
    End Sub

End Class
