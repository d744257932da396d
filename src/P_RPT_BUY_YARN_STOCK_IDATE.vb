' Shows a yarn stock report, by yarn type and days held in storage, in a FarPoint spreadsheet
' whose layout is loaded from an XML file in the REPORT_XML folder under the startup path. On
' load, the filter combos are filled from database queries and the left-hand header is drawn. A
' search first resets the sheet to its template, then checks the filters the active sheet
' requires. It calls one stored procedure with every filter value and writes each returned row
' below template row pROW, copying that row's formatting, numbering groups in column 0 and
' colouring subtotal and total rows. Printing applies smart-print rules and settings looked up for
' the same report name before printing the active sheet.
Option Explicit On

Imports System.Drawing
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.SpreadActions
Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Report form. Row pROW of the loaded layout is the formatting template for every result row, and
''' rows 0 to 14 of column 0 hold the criteria header.
''' </summary>
Public Class P_RPT_BUY_YARN_STOCK_IDATE
    Inherits B_PFP1
    ''' <summary>
    ''' Result row count plus one; when it exceeds 10000 the extra progress display is set up
    ''' through PRG_SET.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Print settings object filled by form_print_setting_VS1 and assigned to the active sheet
    ''' before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo()
    ''' <summary>
    ''' Set in Load; used both as the layout file name (with ".xml" appended) and as the REPORT_NAME
    ''' filter when print settings are looked up.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' First data row of the layout. The row at this index is kept as the format template, captions
    ''' are read from row pROW - 3 and from row 17, and the 60-row block arithmetic counts from
    ''' here.
    ''' </summary>
    Dim pROW = 18
    Dim xSUB_GUBUN = ""
    Dim REPORT_GUBN As String = ""
    Dim xGNAME As String
    ''' <summary>
    ''' Height given to each data row as it is added and again in the final pass over all non-empty
    ''' rows.
    ''' </summary>
    Dim RHEIGHT = 10
    ''' <summary>
    ''' Stored procedure called by DATA_SEARCH01; set in Load.
    ''' </summary>
    Dim XPROCEDURE As String

    ''' <summary>
    ''' The names must be set before FORM_INIT, which builds the layout path from xREPORT_NAME.
    ''' DATA_INIT runs afterwards because the header it draws reads the combos that FORM_INIT binds.
    ''' </summary>
    Private Sub P_RPT_BUY_YARN_STOCK_IDATE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        XPROCEDURE = "[USP_RPT_YARN_STOCK_IDATE_VER2]"
        xREPORT_NAME = "F_RPT_YARN_STOCK_IDATE"
        ' Appends the form's own name in brackets to its caption.
        Me.Text = Me.Text & " [" & Me.Name & "]"

        FORM_INIT()
        DATA_INIT()

    End Sub

    ''' <summary>
    ''' All setup below runs only when the REPORT_XML folder exists; otherwise no layout is loaded
    ''' and the combos stay unbound.
    ''' </summary>
    Private Sub FORM_INIT()

        Call TLS_Set(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True})
        Call grpCondHide(vS1)
        grpCond.Visible = False

        Dim xFileName = ""
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then

            xFileName = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If xFileName = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            Else
                xFileName = xFileName & ".xml"
            End If
            ' On a load failure OpenSpreadFile only shows the message, so the remaining steps
            ' still run against whatever vS1 holds.
            Call OpenSpreadFile(xFileName)

            ' Preselects the first option; this sets xPsel1 to "1" for the procedure and adds
            ' cPSEL_DTAIL1 to the title.
            objPSEL(0) = True

            ' The final True clears only the values of the template row and keeps its formatting
            ' for later copies; the rows below are cleared completely, formatting included.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

            vS1.TabStripInsertTab = False

            ' When the layout contains a shape named rectangle1, SIGN.PNG from the startup folder
            ' is stretched to fill it.
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If

            ' Gives the header cells in rows 0 to 10 of column 0 a small font; LEFT_HEADER_SET
            ' later resets rows 0 to 14 to size 4.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.5)

            ' Default option index 3; LEFT_HEADER_SET maps any index other than 1 or 2 to cWCHK3.
            objWCHK.SelectIndex = 3
            objJSEL.Items.Clear()
            ' A literal row with an empty code and the label 전체 (all) is unioned in front of the
            ' t_basic rows, and ORDER BY kcode places the empty code first. Its empty value is
            ' what DATA_SEARCH01 sends as TMP2, and LEFT_HEADER_SET shows cJSEL3 for it.
            SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
            SQL = SQL & "SELECT kcode AS kcode, kname FROM JWVINA.JWTD.DBO.t_basic "
            SQL = SQL & " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "
            DS01 = SqlDS(SQL, cn)

            objJSEL.DataSource = DS01.Tables(0)
            objJSEL.DisplayMember = DS01.Tables(0).Columns(1).ToString
            objJSEL.ValueMember = DS01.Tables(0).Columns(0).ToString


            ' Five fixed business-unit rows with codes "1" to "5". The selected code is passed to
            ' the procedure and to the department lookup, so the department list follows the unit
            ' chosen here.
            SQL = "SELECT '1' AS CODE,'KR 사업부'  AS NAME UNION ALL "
            SQL = SQL & "SELECT '2' AS CODE,'GT 사업부'  AS NAME UNION ALL "
            SQL = SQL & "SELECT '3' AS CODE,'KR.GT 사업부'  AS NAME UNION ALL "
            SQL = SQL & "SELECT '4' AS CODE,'VN 사업부'  AS NAME UNION ALL "
            SQL = SQL & "SELECT '5' AS CODE,'KR.VN 사업부'  AS NAME  "
            DS01 = SqlDS(SQL, cn)

            OBJ_OH.DataSource = DS01.Tables(0)
            OBJ_OH.DisplayMember = WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString)
            OBJ_OH.ValueMember = DS01.Tables(0).Columns(0).ToString

            ' Fills the origin combo.
            Call SEARCH_CO()

            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads the origin list and adds an extra 전체 row with code "---". DATA_SEARCH01 replaces "---"
    ''' with an empty string, so choosing it sends no origin code. LEFT_HEADER_SET reads the name
    ''' only for indexes above 0 and shows 전체 at index 0.
    ''' </summary>
    Private Sub SEARCH_CO()
        Dim MyDataRow As DataRow
        Try

            SQL = " SELECT * FROM JWVINA.JWTD.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1' "
            DS01 = SqlDS(SQL, cn)
            ' With no rows the combo is left unbound, and LEFT_HEADER_SET then leaves the origin
            ' line blank because its DataSource is Nothing.
            If DS01.Tables(0).Rows.Count > 0 Then
                MyDataRow = DS01.Tables(0).NewRow()
                MyDataRow("KNAME") = "전체"
                MyDataRow("KCODE") = "---"
                DS01.Tables(0).Rows.Add(MyDataRow)
                ' Binding to a DataTable displays its DefaultView, so this sort decides where the
                ' added row appears in the list.
                DS01.Tables(0).DefaultView.Sort = "KCODE ASC"
                objCO.cboText.DataSource = DS01.Tables(0)
                objCO.cboText.DisplayMember = "KNAME"
                objCO.cboText.ValueMember = "KCODE"
                objCO.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            ' Errors are shown and logged, and form setup continues with the combo unbound.
            MsgLogBox(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Both dates start at Pub.DAT; only SDATE is used by the search and the header.
    ''' </summary>
    Private Sub DATA_INIT()
        JDATE_SET()
        objDATE.SDATE = STR2DATE(Pub.DAT, "")
        objDATE.EDATE = STR2DATE(Pub.DAT, "")
        ' Draws the header once before any search, so the sheet opens with the default criteria
        ' shown.
        Call HEADER_SETTING()
    End Sub

    ''' <summary>
    ''' Returns the sheet to its template state before each search. The template row keeps its
    ''' formatting, everything below it is wiped, and RowCount is cut to pROW + 1 so rows added by
    ''' the previous search are gone. This reset also happens when DATA_CHECK fails, which leaves an
    ''' empty sheet.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click

        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1

        If DATA_CHECK() = True Then
            DATA_SEARCH01()
        End If

        ' Passes a last toolbar flag of False only when objPSEL(1) is set together with objPSEL(0)
        ' or objPSEL(2); every other combination passes True.
        If ((objPSEL(0) = True) Or (objPSEL(2) = True)) And (objPSEL(1) = True) Then
            Call TLS_Set(tlsMain, Nothing, New Boolean() {False, False, False, False, False})
        Else
            Call TLS_Set(tlsMain, Nothing, New Boolean() {False, False, False, False, True})
        End If

    End Sub

    ''' <summary>
    ''' Routes each lookup button to its lookup by comparing the sender with each control's
    ''' btnTitle. The department lookup receives OBJ_OH.SelectedValue so it is limited to the chosen
    ''' business unit.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As EventArgs) _
        Handles objAREA.btnTitleClick, objPOTCD.btnTitleClick, objTEAM.btnTitleClick, _
                objSALESDIVISION.btnTitleClick, objPERSON.btnTitleClick, _
                objFILENO.btnTitleClick, _
                objSGCODE.btnSelectClick, objYCODE.btnSelectClick

        If sender.Equals(objAREA.btnTitle) Then
            OBJ_KCODE_GARRORIX(objAREA, Keys.F1, cAREA, "", "RPT2", "", "")
        End If
        If sender.Equals(objPOTCD.btnTitle) Then
            OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, cPOTCD, "", "RPT3", "", Me.OBJ_OH.SelectedValue)
        End If

        If sender.Equals(objTEAM.btnTitle) Then
            OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, cTEAM, "", "RPT2", "", "")
        End If

        If sender.Equals(objSALESDIVISION.btnTitle) Then
            OBJ_KCODE(Me.objSALESDIVISION, Keys.F1, cSALESDIVISION, "", "")
        End If

        If sender.Equals(objPERSON.btnTitle) Then
            OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "")
        End If

        If sender.Equals(objFILENO.btnTitle) Then
            ' objSTNO is filled from the chosen file number only when the file-number lookup
            ' returns True.
            If OBJ_FILENO(objFILENO, Keys.Enter, "3", True, "") = True Then
                INFO_FILENO(Me.objFILENO.Code, Nothing, Nothing, Nothing, Nothing, Me.objSTNO)
            End If
        End If

        If sender.Equals(objSGCODE.btnTitle) Then
            OBJ_GCODE(objSGCODE, "112", "APP", "A")
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the button handler for key presses in the same lookup controls; the division branch
    ''' is the only one matched against its text box rather than its title button.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As EventArgs) _
        Handles objPOTCD.txtTextKeyDown, objTEAM.txtTextKeyDown, _
                objSALESDIVISION.txtTextKeyDown, objAREA.txtTextKeyDown, _
                objPERSON.txtTextKeyDown, _
                objFILENO.txtTextKeyDown

        If sender.Equals(objPOTCD.btnTitle) Then
            OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, cPOTCD, "", "RPT3", "", Me.OBJ_OH.SelectedValue)
        End If

        If sender.Equals(objTEAM.btnTitle) Then
            OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, cTEAM, "", "RPT2", "", "")
        End If

        If sender.Equals(objSALESDIVISION.txtText) Then
            OBJ_KCODE(objSALESDIVISION, Keys.F1, cSALESDIVISION, "", "")
        End If

        If sender.Equals(objAREA.btnTitle) Then
            OBJ_KCODE_GARRORIX(objAREA, Keys.F1, cAREA, "", "RPT2", "", "")
        End If

        If sender.Equals(objPERSON.btnTitle) Then
            OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "")
        End If

        If sender.Equals(objFILENO.btnTitle) Then
            If OBJ_FILENO(objFILENO, Keys.Enter, "3", True, "") = True Then
                INFO_FILENO(Me.objFILENO.Code, Nothing, Nothing, Nothing, Nothing, Me.objSTNO)
            End If
        End If

    End Sub

    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Delegates grid key handling to the shared vS_KeyDown routine.
        Call vS_KeyDown(vS1, sender, e)
    End Sub


    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        Dim vRow As Long = Nothing
        Dim vColumn As Integer = Nothing
        vRow = e.Row
        vColumn = e.Column
        If sender.Equals(vS1) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' Passes a third toolbar flag of True while the grid has focus; LostFocus passes False again.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim nRow As Integer = vS1.ActiveSheet.ActiveRow.Index

        Call TLS_Set(tlsMain, Nothing, New Boolean() {False, False, True, False, True})

    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Call TLS_Set(tlsMain, Nothing, New Boolean() {False, False, False, False, True})
    End Sub

    ''' <summary>
    ''' Turns the filter controls into procedure arguments, runs the procedure and writes one sheet
    ''' row per result row. Sheet column c (c &gt;= 1) shows result column SEL + c, and column 0
    ''' holds a running group number. Returns True after writing, and False for no rows or an error.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        '******************************************************************************
        'Description .. Data Searching for 수입/수출 
        '******************************************************************************
        Try
            Dim DR1 As DataRow = Nothing
            Dim nRow As Integer
            Dim bKey1 As String
            vS1.SuspendLayout()

            ProgressBar1.Visible = True
            PanelP11.Visible = True

            ' Group number written into column 0, starting at 1 and raised when the key column
            ' changes.
            Dim nRow2 As Integer = 1
            Dim nCol As Integer = 0
            Dim nDNCOL As Integer = 0
            ' rCountS is the first row of the current 60-row block and rRow counts finished
            ' blocks; together they alternate the column 0 text between blocks.
            Dim rCountS As Integer = pROW
            Dim rRow As Integer = 0
            Dim xPsel1 As String = "0"
            Dim xPsel2 As String = "0"
            Dim xPsel3 As String = "0"
            Dim TMP1 As String
            Dim TMP2 As String
            xSUB_GUBUN = vS1.ActiveSheetIndex + 1
            ' Each of the three checkboxes becomes the string "1" or "0" for the procedure.
            If objPSEL(0) = True Then
                xPsel1 = "1"
            Else
                xPsel1 = "0"
            End If

            If objPSEL(1) = True Then
                xPsel2 = "1"
            Else
                xPsel2 = "0"
            End If

            If objPSEL(2) = True Then
                xPsel3 = "1"
            Else
                xPsel3 = "0"
            End If


            Dim xORDCHK As String = ""

            ' Index 1 sends "001", 2 sends "002" and 3 sends an empty string. Any other index
            ' shows a message, but the search still runs with xORDCHK empty.
            If objOrdChk.SelectIndex = 1 Then
                xORDCHK = "001"
            ElseIf objOrdChk.SelectIndex = 2 Then
                xORDCHK = "002"
            ElseIf objOrdChk.SelectIndex = 3 Then
                xORDCHK = ""
            Else
                MsgBox("[구분]을 체크하여 주십시오")
            End If

            ' TMP2 is read only when a row is selected in objJSEL.
            If objJSEL.SelectedIndex >= 0 Then
                TMP2 = objJSEL.SelectedValue.ToString
            End If

            ' Right-aligns the template cell under any column whose caption in row pROW - 3 reads
            ' "S/#개수" once CR/LF and LF are removed; copied rows inherit this alignment.
            For nCol = 0 To vS1.ActiveSheet.ColumnCount - 1
                If Replace(Replace(getData(vS1, nCol, (pROW - 3)), Chr(13) & Chr(10), ""), Chr(10), "") = "S/#개수" Then
                    vS1.ActiveSheet.Cells(pROW, nCol).HorizontalAlignment = CellHorizontalAlignment.Right
                End If
            Next

            ' Sets the cell type across the whole template row before any row is copied from it,
            ' so every result row gets it.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            ' Maps sheet index 0 to 5 onto "6" down to "1" (TMP1 = 6 - index); for example, sheet
            ' index 2 sends "4". Other indexes leave TMP1 unset.
            If vS1.ActiveSheetIndex = 0 Then
                TMP1 = "6"
            ElseIf vS1.ActiveSheetIndex = 1 Then
                TMP1 = "5"
            ElseIf vS1.ActiveSheetIndex = 2 Then
                TMP1 = "4"
            ElseIf vS1.ActiveSheetIndex = 3 Then
                TMP1 = "3"
            ElseIf vS1.ActiveSheetIndex = 4 Then
                TMP1 = "2"
            ElseIf vS1.ActiveSheetIndex = 5 Then
                TMP1 = "1"
            End If

            ' Single quotes in the two selector SQL fragments are doubled before they are sent.
            ' The origin marker "---" becomes empty, and storage index 3 is sent as an empty
            ' string while other indexes are sent as they are. Only the start date is passed.
            DS01 = PrcDS(XPROCEDURE, TMS_cn3, DATE2STR(objDATE.SDATE), OBJ_OH.SelectedValue, objAREA.Code, objPOTCD.Code, objTEAM.Code, objSALESDIVISION.Code, objPERSON.Code, objFILENO.Code, objSTNO.Data, xPsel1, xPsel2, xPsel3, objWCHK.SelectIndex, objSGCODE.Checked, Replace(objSGCODE.SQL, "'", "''"), objYCODE.Checked, Replace(objYCODE.SQL, "'", "''"), Replace(CStr(objCO.cboText.SelectedValue), "---", ""), TMP2, xORDCHK, Pub.SAJ, TMP1, IIf(Me.objSTORAGEGUBUN.SelectIndex = "3", "", Me.objSTORAGEGUBUN.SelectIndex))

            ' With no rows, the UI is restored and the header redrawn, and the function returns
            ' before any sheet row is touched.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING()
                Return False
            Else
                ' For example, 12000 rows gives Dsu01 = 12001, which exceeds 10000 and sets up the
                ' extra progress display; ProgressBar1 always gets rows + 1 as its maximum.
                Dsu01 = DS01.Tables(0).Rows.Count + 1
                If Dsu01 > 10000 Then
                    Call PRG_SET(prg, Me, Dsu01)
                End If
                ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
            End If

            nRow = pROW
            ' Position of the SEL column in the result; every value column is found by offset from
            ' it, so the procedure must return the sheet's columns in order right after SEL.
            nDNCOL = DS01.Tables(0).Columns.IndexOf("SEL")

            ' Clears the template row's values again, keeping its formatting, before the first
            ' result is written into it.
            vS1.ActiveSheet.ClearRange(nRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 0, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            ' Equal adjacent values in columns 1 to 6 merge vertically, and column 0 uses the
            ' Restricted policy. The trailing-space treatment below makes equal group numbers in
            ' neighbouring 60-row blocks differ as text, so they do not merge across a block
            ' boundary.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Always)

            For Each DR1 In DS01.Tables(0).Rows

                Call PRG_VALUE(prg, nRow + 1)
                ' Raises the bar only while the value stays below its maximum.
                If ProgressBar1.Maximum > nRow Then ProgressBar1.Value = nRow + 1

                ' The first result goes into the template row itself and takes group number 1.
                If nRow = pROW Then
                    setData(vS1, 0, nRow, nRow2, "")
                End If

                ' A new group starts when this is not the first row, the key column just after SEL
                ' differs from the previous row's key and SEL is 0. For example, keys A, A, B with
                ' SEL 0 give 1, 1, 2, while a total row with a new key keeps the current number.
                If nRow > pROW And bKey1 <> Trim(DR1(nDNCOL + 1)) And DR1("SEL") = 0 Then
                    nRow2 = nRow2 + 1
                End If

                If nRow > pROW Then

                    ' Each later row is inserted at nRow, sized, given the template's formatting
                    ' by copying row pROW, and then emptied so that only the formatting remains.
                    vS1.ActiveSheet.AddRows(nRow, 1)
                    vS1.ActiveSheet.SetRowHeight(nRow, RHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, nRow, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(nRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    setData(vS1, 0, nRow, nRow2, "")

                End If

                Dim nCnt As Integer = 0
                For nCnt = 1 To vS1.ActiveSheet.ColumnCount - 1
                    If getData(vS1, nCnt, 17) = "구분" Then
                        Exit For
                    End If
                Next

                ' Blank values are written as a single space. Numeric values under a "KG" caption
                ' in row 17 are written with thousands separators and two decimals, in red when
                ' negative; for example, -1234.5 becomes "-1,234.50" in red. All other values are
                ' written trimmed in black.
                For nCol = 1 To vS1.ActiveSheet.ColumnCount - 1
                    If Trim(DR1(nCol + nDNCOL)) = "" Then
                        setData(vS1, nCol, nRow, " ", "")
                    ElseIf IsNumeric(DR1(nCol + nDNCOL)) = True Then

                        If DR1(nCol + nDNCOL) < 0 And getData(vS1, nCol, 17) = "KG" Then
                            setData(vS1, nCol, nRow, Format(CDbl(Trim(DR1(nCol + nDNCOL))), "#,##0.00"), "")
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Red
                        ElseIf DR1(nCol + nDNCOL) >= 0 And getData(vS1, nCol, 17) = "KG" Then
                            setData(vS1, nCol, nRow, Format(CDbl(Trim(DR1(nCol + nDNCOL))), "#,##0.00"), "")
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Black
                        Else
                            setData(vS1, nCol, nRow, Trim(DR1(nCol + nDNCOL)), "")
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Black
                        End If

                    Else
                        setData(vS1, nCol, nRow, Trim(DR1(nCol + nDNCOL)), "")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Black
                    End If

                Next

                Dim QRY = 0
                Dim MRY = 0
                Dim [TRY] = 0
                ' QRY is the first column covered by subtotal shading and labels; MRY and TRY
                ' start total and grand-total rows at column 0.
                QRY = 2
                MRY = 0
                [TRY] = 0

                'kcode Psel 2:소계행,4:합계행
                If Trim(DR1("SEL")) = "2" Then
                    ' Subtotal rows (SEL 2) are shaded from column 2 rightwards, and the label "소
                    ' 계" replaces the value in column 2.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, QRY, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, QRY, nRow, QRY).HorizontalAlignment = CellHorizontalAlignment.Center
                    setData(vS1, QRY, nRow, "소 계", "")
                ElseIf Trim(DR1("SEL")) = "4" Then
                    ' Total rows (SEL 4) are shaded across the full width, the group number in
                    ' column 0 is blanked and column 1 is labelled.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, MRY, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, MRY, nRow, MRY).HorizontalAlignment = CellHorizontalAlignment.Center
                    setData(vS1, MRY, nRow, "    ", "")
                    setData(vS1, MRY + 1, nRow, "합 계", "")

                ElseIf Trim(DR1("SEL")) = "8" Then
                    ' SEL 8 marks the grand-total row, shaded across the full width with its label
                    ' in column 1.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, [TRY], nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, [TRY], nRow, [TRY]).HorizontalAlignment = CellHorizontalAlignment.Center
                    setData(vS1, [TRY], nRow, "     ", "")
                    setData(vS1, [TRY] + 1, nRow, "전체합계", "")
                End If

                ' The key is remembered for every row, total rows included, so the next comparison
                ' uses the row written just before it.
                bKey1 = Trim(DR1(nDNCOL + 1))

                ' Closes a block every 60 rows counted from pROW; with pROW 18 the first block
                ' ends at row 77 (77 - 18 + 1 = 60). Even-numbered blocks get a space appended in
                ' column 0, and odd blocks are rewritten unchanged.
                If nRow > pROW And (nRow - (pROW) + 1) Mod 60 = 0 Then
                    Dim xSpace As String = ""
                    If rRow Mod 2 = 0 Then
                        xSpace = " "
                        For rCON As Integer = rCountS To nRow
                            setData(vS1, 0, rCON, getData(vS1, 0, rCON) & xSpace, "")
                        Next
                    Else
                        For rCON As Integer = rCountS To nRow
                            setData(vS1, 0, rCON, getData(vS1, 0, rCON), "")
                        Next
                    End If
                    rCountS = nRow + 1
                    rRow = rRow + 1
                End If

                nRow = nRow + 1
            Next

            ' Applies the same alternation to the last, partial block, rows rCountS to nRow - 1.
            If nRow > pROW Then
                Dim xSpace As String = ""

                If rRow Mod 2 = 0 Then
                    xSpace = " "

                    For rCON As Integer = rCountS To nRow - 1
                        setData(vS1, 0, rCON, getData(vS1, 0, rCON) & xSpace, "")
                    Next
                Else
                    For rCON As Integer = rCountS To nRow - 1
                        setData(vS1, 0, rCON, getData(vS1, 0, rCON), "")
                    Next
                End If

                rCountS = nRow + 1
                rRow = rRow + 1
            End If

            ' Sets the row height again over every non-empty row from pROW down.
            For nRow = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(nRow, RHEIGHT)
            Next

            ' Redraws the header after the data so it shows the criteria used for this search.
            Call HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)

            Call SPR_END(vS1)
            DATA_SEARCH01 = True
            Exit Function

        Catch ex As Exception
            ' On an error the rows already written stay on the sheet; only the progress UI and
            ' layout are restored before returning False.
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try

    End Function

    ''' <summary>
    ''' Writes the report title into row 10, column 2: a prefix from the checkboxes, then the
    ''' selected unit and filter names, then the fixed title, in a bold underlined font sized by the
    ''' text length.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        '******************************************************************************
        'Description .. Spread Header Setting 
        '******************************************************************************        
        Dim xTTL As String
        Dim nRow As Integer
        Dim xPSEL As String = ""

        ' The objPSEL(1) text is placed first; with objPSEL(1) and objPSEL(0) both set, the prefix
        ' is cPSEL_DTAIL2 & "." & cPSEL_DTAIL1.
        If objPSEL(1) = True Then
            If xPSEL = "" Then
                xPSEL = cPSEL_DTAIL2
            Else
                xPSEL = xPSEL & "." & cPSEL_DTAIL2
            End If

        End If

        If objPSEL(0) = True Or objPSEL(2) = True Then
            If xPSEL = "" Then
                xPSEL = cPSEL_DTAIL1
            Else
                xPSEL = xPSEL & "." & cPSEL_DTAIL1
            End If
        End If
        ' Redraws the left-hand criteria block before the title.
        Call LEFT_HEADER_SET()
        Dim nLastCol As Integer
        nRow = 10
        nLastCol = 2

        Dim xPERSON As String = ""
        Dim xSAHDR As String = ""

        xPERSON = Me.objPERSON.Data
        ' Shows the business unit name only when no department is chosen, otherwise the
        ' department. Team, division and person are appended after it, each preceded by a space,
        ' when they are set.
        xSAHDR = IIf(Me.objPOTCD.Data <> "", "", " " & Me.OBJ_OH.Text) & _
                 IIf(Me.objPOTCD.Data <> "", " " & Me.objPOTCD.Data, "") & _
                 IIf(Me.objTEAM.Code <> "", " " & Me.objTEAM.Data, "") & _
                 IIf(Me.objSALESDIVISION.Code <> "", " " & Me.objSALESDIVISION.Data, "") & _
                 IIf(xPERSON <> "", " " & xPERSON, "")

        xTTL = "사종별 원사 보관일수 내역"

        setData(vS1, nLastCol, nRow, xPSEL & IIf(xSAHDR <> "", WORDCONV_LAN(xSAHDR), "") & " " & xTTL, "")

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nLastCol)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size comes from REPORT_HEADER_FONT_SIZE applied to the length of the
            ' finished title.
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, nLastCol, nRow))), FontStyle.Bold Or FontStyle.Underline)
        End With

    End Sub

    ''' <summary>
    ''' Writes rows 0 to 14 of column 0 as "label : value" lines describing the current selections,
    ''' then gives them a 4-point font.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim STR3 As String = ""
        Dim STR2 As String
        Dim STRK1 As String
        Dim XGUBUN As String = ""
        Dim STRK2 As String = ""
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        ' objWCHK index 1 gives cWCHK1, 2 gives cWCHK2, and any other index gives cWCHK3.
        If objWCHK.SelectIndex = 1 Then
            STRK1 = cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            STRK1 = cWCHK2
        Else
            STRK1 = cWCHK3
        End If

        ' The texts for objPSEL(0) and objPSEL(2) are joined with "." when both are set.
        If objPSEL(0) = True Then
            If STR2 = "" Then
                STR2 = cPsel1
            Else
                STR2 = STR2 & "." & cPsel1
            End If
        End If

        If objPSEL(2) = True Then
            If STR2 = "" Then
                STR2 = cPsel2
            Else
                STR2 = STR2 & "." & cPsel2
            End If

        End If
        ' Origin index 1 gives cNATION1, any higher index gives cNATION2, and index 0 or no
        ' selection gives cNATION3; the index depends on the sorted list order.
        If objCO.cboText.SelectedIndex = 1 Then
            STRK2 = cNATION1
        ElseIf objCO.cboText.SelectedIndex > 1 Then
            STRK2 = cNATION2
        Else
            STRK2 = cNATION3
        End If

        ' Same three-way mapping as in DATA_SEARCH01; any other index shows the same message here
        ' as well.
        If objOrdChk.SelectIndex = 1 Then
            STR3 = cOSEL1
        ElseIf objOrdChk.SelectIndex = 2 Then
            STR3 = cOSEL2
        ElseIf objOrdChk.SelectIndex = 3 Then
            STR3 = cOSEL3
        Else
            MsgBox("[구분]을 체크하여 주십시오")
        End If

        If Not IsNothing(objCO.cboText.DataSource) Then
            ' Reads the kname column of the selected row only for indexes above 0; index 0 shows
            ' 전체.
            XGUBUN = IIf(objCO.cboText.SelectedIndex > 0, objCO.cboText.SelectedItem("kname"), "전체")
        End If

        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1, "")
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE, ""), "")
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word), "")
        ' Shows cADMIN instead of the user's name when Pub.SAN equals cPEACESAN.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "")
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES2, "")
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & STRK2, "")
        ' An empty selected value shows cJSEL3 instead of the combo text.
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & IIf(CStr(objJSEL.SelectedValue) <> "", " " & WORDCONV_LAN(objJSEL.Text), cJSEL3), "")
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & STR3, "")

        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(STR2), "")
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3, "")
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & STRK1, "")
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK1, "")
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3, "")
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3, "")
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & XGUBUN, "")

        ' Greys out the text of row 9 in the header block.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(9, 0).ForeColor = Color.LightGray
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' The requirements add up with the sheet index: sheet 1 needs the sales area, sheet 2 also the
    ''' department, sheet 3 also the team, sheet 4 also the division and sheet 5 also the person.
    ''' Sheet 0 and any other index need nothing. The first missing value gets focus and the check
    ''' returns False. The area is tested by Code, the rest by Data.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        '******************************************************************************
        'Description .. Data를 가져오기전에 조건들에 대한 에러체크
        '******************************************************************************
        Try

            Select Case vS1.ActiveSheetIndex
                Case 1
                    If objAREA.Code = "" Then
                        MsgBoxEx("[영업구분]을 [선택]하여 주십시오.")
                        objAREA.Focus()
                        Return False
                    End If
                Case 2
                    If objAREA.Code = "" Then
                        MsgBoxEx("[영업구분]을 [선택]하여 주십시오.")
                        objAREA.Focus()
                        Return False
                    End If
                    If objPOTCD.Data = "" Then
                        MsgBoxEx("[부서]을 [선택]하여 주십시오.")
                        objPOTCD.Focus()
                        Return False
                    End If
                Case 3
                    If objAREA.Code = "" Then
                        MsgBoxEx("[영업구분]을 [선택]하여 주십시오.")
                        objAREA.Focus()
                        Return False
                    End If
                    If objPOTCD.Data = "" Then
                        MsgBoxEx("[부서]을 [선택]하여 주십시오.")
                        objPOTCD.Focus()
                        Return False
                    End If
                    If objTEAM.Data = "" Then
                        MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        objTEAM.Focus()
                        Return False
                    End If

                Case 4
                    If objAREA.Code = "" Then
                        MsgBoxEx("[영업구분]을 [선택]하여 주십시오.")
                        objAREA.Focus()
                        Return False
                    End If
                    If objPOTCD.Data = "" Then
                        MsgBoxEx("[부서]을 [선택]하여 주십시오.")
                        objPOTCD.Focus()
                        Return False
                    End If
                    If objTEAM.Data = "" Then
                        MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        objTEAM.Focus()
                        Return False
                    End If
                    If objSALESDIVISION.Data = "" Then
                        MsgBoxEx("[과]을 [선택]하여 주십시오.")
                        objSALESDIVISION.Focus()
                        Return False
                    End If

                Case 5
                    If objAREA.Code = "" Then
                        MsgBoxEx("[영업구분]을 [선택]하여 주십시오.")
                        objAREA.Focus()
                        Return False
                    End If
                    If objPOTCD.Data = "" Then
                        MsgBoxEx("[부서]을 [선택]하여 주십시오.")
                        objPOTCD.Focus()
                        Return False
                    End If
                    If objTEAM.Data = "" Then
                        MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        objTEAM.Focus()
                        Return False
                    End If
                    If objSALESDIVISION.Data = "" Then
                        MsgBoxEx("[과]을 [선택]하여 주십시오.")
                        objSALESDIVISION.Focus()
                        Return False
                    End If
                    If objPERSON.Data = "" Then
                        MsgBoxEx("[담당]을 [선택]하여 주십시오.")
                        objPERSON.Focus()
                        Return False
                    End If


            End Select

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            DATA_CHECK = False
        End Try

    End Function


    ''' <summary>
    ''' Of the toolbar buttons handled here, only tsbMain5 does anything: it rebuilds the print
    ''' settings and prints the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As ToolStripSplitButton)
        '******************************************************************************
        'Description .. Toolbar Button을 Click할 경우 설정
        '******************************************************************************

        Dim nRow As Integer
        nRow = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then

        ElseIf btn.Equals(tsbMain2) Then

        ElseIf btn.Equals(tsbMain3) Then

        ElseIf btn.Equals(tsbMain5) Then
            Call form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If


    End Sub
    ''' <summary>
    ''' Loads the spreadsheet layout file into vS1; a failure is shown as a message and the form
    ''' continues.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim fullPath As String = filename
        Try
            vS1.Open(fullPath)
        Catch ex As Exception

            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Builds print settings for the active sheet from the report row found for xREPORT_NAME. If
    ''' that lookup returns False, the sheet keeps its previous print settings, and the print that
    ''' follows still runs.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then
                Exit Sub
            End If


            Dim smartRules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
            ' The smart-print rules are tried in order: scaling from 100% down to 10% in 1% steps,
            ' best-fit columns, then landscape, aiming for the one page wide set below.
            smartRules.Add(New ScaleRule(ResetOption.None, CSng(1), 0.1, 0.01))
            smartRules.Add(New BestFitColumnRule(ResetOption.None))
            smartRules.Add(New LandscapeRule(ResetOption.None))

            pi.SmartPrintRules = smartRules

            With pi
                .ZoomFactor = 1
                .FirstPageNumber = 1        '첫번째 프린트할 페이지
                .PrintType = CType(1, PrintType)
                .PageOrder = CType(2, PrintPageOrder)
                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1
                .PageEnd = -1
                .Preview = True             'Preview
                .ShowBorder = False         'Border Line
                .ShowGrid = False           'Grid Line
                .ShowColor = True           'Color Show
                .ShowShadows = True
                .ShowColumnHeader = CType(2, PrintHeader)
                .ShowRowHeader = CType(2, PrintHeader)
                .ShowColumnFooter = CType(0, PrintHeader)
                .ShowColumnFooterEachPage = True
                .ShowTitle = CType(0, PrintTitle)
                .ShowSubtitle = CType(0, PrintTitle)
                ' ShowPrintDialog is assigned again further down as True, and that later value is
                ' the one kept.
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                ' Up to 500 pages tall but only one page wide, so width decides the scaling.
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = CType(0, PdfWriteMode)
                .PdfWriteTo = CType(0, PdfWriteTo)
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING
                ' FarPoint header codes: /r right-aligns, /fz"8" sets 8-point text, and /p and /pc
                ' insert the page number and page count, giving for example "Page 3 of 10".
                .Footer = "/r" + " /fz""8""" + " Page" + " /p" + " of" + " /pc"
                .ShowPrintDialog = True
            End With

            ' The settings take effect only on the active sheet, the one tlbMain_Click prints.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            MsgLogBox(ex)
        End Try

    End Sub


End Class
