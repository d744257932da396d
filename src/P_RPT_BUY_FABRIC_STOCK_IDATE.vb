' Windows Forms report screen that loads a FarPoint Spread template from the REPORT_XML folder,
' fills its active sheet with rows from a stored procedure, and prints the sheet. On load,
' FORM_INIT opens the template, clears the data area from row pROW down and fills the filter combo
' boxes, and DATA_INIT then sets the dates and draws the header text. A search clears earlier
' results and shrinks the sheet to pROW + 1 rows. DATA_CHECK then demands more filters the higher
' the active sheet index is, and DATA_SEARCH01 writes one sheet row per result row. Row pROW of
' the template is the style row: each added row copies its formatting, and header labels are read
' from fixed rows above it. pROW and the template layout must therefore agree. Printing reads page
' settings through T_REPORT, keyed by xREPORT_NAME, into the shared PrintInfo pi before the active
' sheet is printed.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient

Public Class P_RPT_BUY_FABRIC_STOCK_IDATE
    ''' <summary>
    ''' Result row count plus one, set by each search. A value above 10000 makes DATA_SEARCH01 also
    ''' drive the prg progress display through PRG_SET.
    ''' </summary>
    Dim Dsu01 As Integer

    '원단 보관일수 현황
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Base name of the template file (the .xml suffix is added in FORM_INIT). It is also the
    ''' REPORT_NAME key used to look up margins and orientation when printing.
    ''' </summary>
    Dim xREPORT_NAME As String = ""

    ''' <summary>
    ''' pROW is the first data row and the style row (18). Labels are read from rows relative to it:
    ''' header text at pROW - 3 (row 15) and unit labels at row 17. xSUB_GUBUN receives the active
    ''' sheet index plus one at each search.
    ''' </summary>
    Dim pROW As Object = 18 : Dim xSUB_GUBUN As Object = ""
    Dim REPORT_GUBN As String = ""
    Dim xGNAME As String
    ''' <summary>
    ''' Height applied to every inserted and filled data row.
    ''' </summary>
    Dim RHEIGHT As Object = 10
    ''' <summary>
    ''' Stored procedure name; it is set on load before any search can run.
    ''' </summary>
    Dim XPROCEDURE As String
    ''' <summary>
    ''' Passed unchanged to the OBJ_STYLE lookup from both the button and key handlers.
    ''' </summary>
    Dim FLAG01 As String = "ELSE"
    Private Sub P_RPT_BUY_FABRIC_STOCK_IDATE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The procedure and report name are set before FORM_INIT, because FORM_INIT builds the
        ' template path from xREPORT_NAME. DATA_INIT runs after FORM_INIT, because its header text
        ' is written into the sheet that FORM_INIT opened.
        XPROCEDURE = "[USP_RPT_F_STOCK_POTCD_VER2]"

        xREPORT_NAME = "F_RPT_FABRIC_STOCK_IDATE"
        Me.Text = Me.Text + " [" + Me.Name + "]"
        Call FORM_INIT() : Call DATA_INIT()
    End Sub
    Private Sub FORM_INIT()
        ' Toolbar start state: all five flags in the first array set, and only the fifth set in
        ' the second array.
        Call TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)
        Call grpCondHide(vS1)

        grpCond.Visible = False

        ' xTemp stays empty when the REPORT_XML folder is missing. In that case a message is shown
        ' and the rest of the initialisation, including the combo box fills, is skipped.
        Dim xTemp As String = ""
        If Directory.Exists(Application.StartupPath + "\REPORT_XML\") = False Then
            xTemp = ""
        Else
            xTemp = Application.StartupPath + "\REPORT_XML\" + Me.xREPORT_NAME
        End If

        If xTemp = "" Then
            MsgBox("레포트가 없습니다.  확인 바랍니다.")
            Exit Sub
        Else
            ' For example, the result is <startup folder>\REPORT_XML\F_RPT_FABRIC_STOCK_IDATE.xml.
            xTemp += ".xml"
            OpenSpreadFile(xTemp)
        End If

        ' objPSEL(0) starts checked. It drives xCHK1 and XCHK3 in the search and adds cPSEL_DTAIL1
        ' to the title.
        objPSEL(0) = True

        ' Only the values in the style row are cleared (dataOnly True), so it keeps its template
        ' formatting for later copying. Every row below it is cleared of values and formatting
        ' alike.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

        vS1.TabStripInsertTab = False
        ' The signature image is applied only when the template contains a shape named rectangle1.
        ' Image.FromFile throws if SIGN.PNG is absent from the startup folder.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = CType(1, FarPoint.Win.RenderStyle)
        End If

        ' Small font for the top of column 0. LEFT_HEADER_SET later sets rows 0 to 14 of that
        ' column to size 4.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.5)


        ' Index 3 is the no-filter choice. DATA_SEARCH01 sends an empty string for it, and
        ' LEFT_HEADER_SET shows cWCHK3 for it.
        objWCHK.SelectIndex = 3

        objJSEL.Items.Clear()
        ' The first SELECT adds a blank kcode row named 전체 to the t_basic rows. UNION removes
        ' duplicates, and ORDER BY kcode places the blank code at index 0.
        SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
        SQL = SQL & "SELECT kcode AS kcode, kname FROM LANDENIX.GALVORIA.DBO.t_basic "
        SQL = SQL & " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "
        DS01 = SqlDS(SQL, cn)
        objJSEL.DataSource = DS01.Tables(0)
        objJSEL.DisplayMember = DS01.Tables(0).Columns(1).ToString()
        objJSEL.ValueMember = DS01.Tables(0).Columns(0).ToString()

        '사업부 선택
        SQL = "SELECT '1' AS CODE,'KR 사업부'  AS NAME UNION ALL "
        SQL = SQL & "SELECT '4' AS CODE,'VN 사업부'  AS NAME UNION ALL "
        SQL = SQL & "SELECT '5' AS CODE,'KR.VN 사업부'  AS NAME  "

        DS01 = SqlDS(SQL, cn)
        OBJ_OH.DataSource = DS01.Tables(0)
        ' Only the display member name is passed through WORDCONV_LAN; the value member stays the
        ' raw CODE column.
        OBJ_OH.DisplayMember = WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString())
        OBJ_OH.ValueMember = DS01.Tables(0).Columns(0).ToString()

        Call SEARCH_CO()

        ' Default selection is index 2, so the procedure receives code 5 until the user picks
        ' another unit.
        OBJ_OH.SelectedIndex = 2
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = CType(1, FarPoint.Win.RenderStyle)
        End If

        ' The control is only hidden for other users; its SelectIndex is still sent to the
        ' procedure on every search.
        If Pub.SAN = cPEACESAN Then
            objPRCCD.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Reads the t_basic rows with KSEL 010 and XCHK 1 into DS01. When at least one row exists, it
    ''' adds a row with code --- named 전체 and sorts the default view by KCODE. If nothing is found,
    ''' no extra row is added.
    ''' </summary>
    Private Sub SEARCH_CO()

        Try
            SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1' "

            DS01 = SqlDS(SQL, cn)
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim newRow As DataRow

                newRow = DS01.Tables(0).NewRow()
                newRow("KNAME") = "전체"
                newRow("KCODE") = "---"
                DS01.Tables(0).Rows.Add(newRow)
                DS01.Tables(0).DefaultView.Sort = "KCODE ASC"
            End If

        Catch ex As Exception
            ' Failures are reported through MsgLogBox and not rethrown, so FORM_INIT carries on.
            Call MsgLogBox(ex)

        End Try
    End Sub

    Private Sub DATA_INIT()
        Call JDATE_SET()
        ' Both dates start at Pub.DAT, but only SDATE is sent to the procedure and shown in the
        ' header.
        objDATE.SDATE = STR2DATE(Pub.DAT, "")
        objDATE.EDATE = STR2DATE(Pub.DAT, "")

        Call HEADER_SETTING("") '타이틀 세턴

    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The style row loses only its values. RowCount is then cut to pROW + 1, which drops every
        ' row added by an earlier search while keeping the header rows and the style row.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

        vS1.ActiveSheet.RowCount = pROW + 1

        ' DATA_SEARCH01 reports its own outcome by message, so its return value is not used here.
        If DATA_CHECK() = True Then
            DATA_SEARCH01()
        End If

        ' When both selection flags are set, a five-element array of all False is passed;
        ' otherwise only the fifth flag is set.
        If objPSEL(0) = True And objPSEL(1) = True Then
            Call TLS_SET(tlsMain, Nothing, New Boolean(4) {}, Nothing)
        Else
            Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)
        End If
    End Sub
    Private Sub OBJbtn_btnTitleClick(sender As Object, e As System.EventArgs) Handles objPOTCD.btnTitleClick, objTEAM.btnTitleClick, objPERSON.btnTitleClick, objSALESDIVISION.btnTitleClick, objSTYLE.btnTitleClick
        ' The department lookup also receives the selected business-unit code. The team lookup
        ' passes an empty string in that position. objPERSON is wired to this handler but has no
        ' branch here.
        If sender.Equals(objPOTCD.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, cPOTCD, "", "RPT3", "", OBJ_OH.SelectedValue)
        End If

        If sender.Equals(objTEAM.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, cTEAM, "", "RPT2", "", "")
        End If

        If sender.Equals(objSALESDIVISION.btnTitle) Then
            Call OBJ_KCODE(objSALESDIVISION, Keys.F1, cSALESDIVISION, "", "")
        End If

        If sender.Equals(objSTYLE.btnTitle) Then
            Call OBJ_STYLE(objSTYLE, FLAG01)
        End If


    End Sub
    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As System.EventArgs) Handles objPOTCD.txtTextKeyDown, objTEAM.txtTextKeyDown, objPERSON.txtTextKeyDown, objSALESDIVISION.txtTextKeyDown, objSTYLE.txtTextKeyDown

        ' Same lookups as the title buttons. The sales division and style branches react to events
        ' raised from their text boxes.
        If sender.Equals(objPOTCD.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, cPOTCD, "", "RPT3", "", OBJ_OH.SelectedValue)
        End If
        If sender.Equals(objTEAM.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, cTEAM, "", "RPT2", "", "")
        End If


        If sender.Equals(objSALESDIVISION.txtText) Then
            Call OBJ_KCODE(objSALESDIVISION, Keys.F1, cSALESDIVISION, "", "")
        End If

        If sender.Equals(objSTYLE.txtText) Then
            Call OBJ_STYLE(objSTYLE, FLAG01)
        End If
    End Sub
    Private Sub vS1_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown
        ' Key handling is delegated to the shared vS_KeyDown helper for this grid.
        Call vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_CellClick(sender As Object, e As CellClickEventArgs)
        Dim R As Long = e.Row, C As Long = e.Column
        If sender.Equals(vS1) Then
            Dim Mouse_Button As Object = e.Button
        End If


    End Sub

    ''' <summary>
    ''' Sets the third and fifth toolbar flags. vS1_LostFocus puts back the state with only the
    ''' fifth flag set.
    ''' </summary>
    Private Sub vS1_GotFocus(sender As Object, e As EventArgs)

        Dim xROW As Long = vS1.ActiveSheet.ActiveRow.Index
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, True, False, True}, Nothing)

    End Sub

    Private Sub vS1_LostFocus(sender As Object, e As EventArgs)
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)

    End Sub
    'SQL 상세 ==============================
    Private Function DATA_SEARCH01() As Boolean
        ' Builds the report from the procedure result. Each result row becomes one sheet row
        ' starting at pROW: group number in column 0, values in columns 1 onward, and rows whose
        ' WD_GUBN marks a total are relabelled and coloured. It returns False when there are no
        ' rows or when any exception occurs, and True otherwise.
        Dim i1 As Integer
        Dim xROW As DataRow = Nothing
        Dim Row_Index As Integer = 0
        Dim xJNAME As String

        Try
            ' Layout is suspended while rows are added. Every exit path (no data, success,
            ' exception) hides the progress panel and calls ResumeLayout.
            vS1.SuspendLayout()

            ProgressBar1.Visible = True
            PanelP11.Visible = True
            ' jNum is the group number written into column 0. jR marks the first row of the
            ' current 60-row block of column 0, and jcnt counts finished blocks so that alternate
            ' blocks can be told apart.
            Dim jNum As Integer = 1
            Dim jG As Integer
            Dim jR As Long = pROW
            Dim jcnt As Long = 0

            Dim xCHK1 As String = "0"
            Dim XCHK2 As String = "0"
            Dim XCHK3 As String = "0"

            REPORT_GUBN = ""

            xSUB_GUBUN = vS1.ActiveSheetIndex + 1

            ' xCHK1 and XCHK3 both follow objPSEL(0), and XCHK2 follows objPSEL(1). All three
            ' reach the procedure as the strings "1" or "0".
            If objPSEL(0) = True Then
                xCHK1 = "1"
                XCHK3 = "1"
            Else
                xCHK1 = "0"
                XCHK3 = "0"
            End If

            If objPSEL(1) = True Then
                XCHK2 = "1"
            Else
                XCHK2 = "0"
            End If

            Dim xJSEL As String

            If objJSEL.SelectedIndex = 0 Then
                xJSEL = 3
            Else
                xJSEL = objJSEL.SelectedIndex
            End If
            ' Whenever an entry is selected, the value that reaches the procedure is that entry's
            ' kcode from the objJSEL list.
            If objJSEL.SelectedIndex >= 0 Then
                xJSEL = objJSEL.SelectedValue.ToString()
            End If

            Dim vC As Integer
            vC = vS1.ActiveSheet.ColumnCount - 1
            ' Looks for the header cell on row pROW - 3 whose text, after removing CR/LF and LF,
            ' reads S/#개수, and right-aligns the style-row cell beneath it. Because each new row
            ' copies the style row, every value in that column is right-aligned too.
            For jG = 0 To vC
                If Replace(Replace(getData(vS1, jG, pROW - 3), Chr(13) & Chr(10), ""), Chr(10), "") = "S/#개수" Then
                    vS1.ActiveSheet.Cells(pROW, jG).HorizontalAlignment = CellHorizontalAlignment.Right
                End If
            Next
            ' The whole style row becomes a text cell type, so the formatted strings written later
            ' are shown as given.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            '20130710
            Dim WSTR As String

            ' Maps the sheet index to the level sent to the procedure in reverse order: sheet 0
            ' sends "6", sheet 3 sends "3" and sheet 5 sends "1". Any other index leaves WSTR
            ' unset.
            If vS1.ActiveSheetIndex = 0 Then
                WSTR = "6"
            ElseIf vS1.ActiveSheetIndex = 1 Then
                WSTR = "5"
            ElseIf vS1.ActiveSheetIndex = 2 Then
                WSTR = "4"
            ElseIf vS1.ActiveSheetIndex = 3 Then
                WSTR = "3"
            ElseIf vS1.ActiveSheetIndex = 4 Then
                WSTR = "2"
            ElseIf vS1.ActiveSheetIndex = 5 Then
                WSTR = "1"
            End If
            '===

            DS01 = PrcDS(XPROCEDURE, cn, _
                            DATE2STR(objDATE.SDATE), _
                            OBJ_OH.SelectedValue, _
                            objPOTCD.Code, _
                            objTEAM.Code, _
                            objSALESDIVISION.Code, _
                            objPERSON.Code, _
                            objSTYLE.Data, _
                            xCHK1, _
                            XCHK2, _
                            XCHK3, _
                            IIf(objWCHK.SelectIndex = 3, "", objWCHK.SelectIndex), _
                            xJSEL, _
                            WSTR, _
                            objPRCCD.SelectIndex _
                        )


            ' An empty result restores the UI, tells the user, redraws the header and stops before
            ' any rows are touched.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")

                Call HEADER_SETTING("")
                Return False
            End If

            ' For example, 12,000 result rows give Dsu01 = 12,001, which is above 10000, so the
            ' prg progress display is set up in addition to ProgressBar1.
            Dsu01 = DS01.Tables(0).Rows.Count + 1

            If Dsu01 > 10000 Then
                PRG_SET(prg, Me, Dsu01)
            End If

            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            i1 = pROW

            ' Sheet column jG is filled from result column Row_Index + jG, so SORT_1 and the
            ' columns before it are never shown. For example, if SORT_1 is at index 2, sheet
            ' column 1 reads result column 3. Result column Row_Index + 1 is also the group key
            ' that drives jNum. The result needs at least Row_Index + ColumnCount - 1 columns;
            ' fewer raises an error that the Catch handles.
            Row_Index = DS01.Tables(0).Columns.IndexOf("SORT_1")


            vS1.ActiveSheet.ClearRange(i1, 0, 1, vS1.ActiveSheet.ColumnCount, True)


            '0807
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, 0, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            '0807
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)

            ' Column 0 merges equal neighbours in every case. Under FarPoint's Restricted policy,
            ' columns 1 to 7 merge only where the column to their left is merged as well, so a
            ' repeated value does not merge across a change in the group to its left.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)  'SIMILAR 품번
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)  '품번.복종전체명
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted) '1212
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted) '1212

            ' The comparison with a string relies on VB converting the index. Sheet 4 also merges
            ' column 8, sheet 5 adds nothing, and every other sheet merges columns 8 and 9.
            If vS1.ActiveSheetIndex = "4" Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted) '1212
            Else
                If vS1.ActiveSheetIndex <> "5" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)   'color_and_size
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)    '제조상품 포함
                End If
            End If

            For Each xROW In DS01.Tables(0).Rows

                Call PRG_VALUE(prg, i1 + 1)
                If ProgressBar1.Maximum > i1 Then
                    ProgressBar1.Value = i1 + 1
                End If

                ' The first result row goes into the style row itself and is numbered 1 without
                ' inserting a row.
                If i1 = pROW Then
                    Call setData(vS1, 0, i1, jNum, "", False)
                End If

                ' The group number rises when the key differs from the previous row's key
                ' (including total rows) and the current row is not a total row, that is, its
                ' WD_GUBN has no "ZZ". For example, keys A, A, B give 1, 1, 2, and a total row
                ' after B keeps 2.
                If i1 > pROW And xJNAME <> Trim(xROW(Row_Index + 1)) And InStr(xROW("WD_GUBN"), "ZZ") = 0 Then
                    jNum = jNum + 1
                End If
                If i1 > pROW Then
                    ' Each later row is inserted at i1 and given the template height. It then
                    ' copies the style row's formatting and values (dataOnly False) and has its
                    ' values cleared, so it inherits the alignment and cell type without old data.
                    vS1.ActiveSheet.AddRows(i1, 1)
                    vS1.ActiveSheet.SetRowHeight(i1, RHEIGHT)

                    vS1.ActiveSheet.CopyRange(pROW, 0, i1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(i1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    Call setData(vS1, 0, i1, jNum, "", False)

                End If
                Dim KG_ROW As Integer = 0
                For KG_ROW = 1 To vS1.ActiveSheet.ColumnCount - 1
                    If getData(vS1, KG_ROW, 17) = "구분" Then
                        Exit For
                    End If

                Next

                ' Row 17 holds the unit label for each column. An empty value is written as a
                ' single space. A numeric value under KG is formatted "#,##0.00" and under YD
                ' "#,##0": for example, 1234.567 gives "1,234.57" in a KG column and 1234.4 gives
                ' "1,234" in a YD column. Negative KG or YD values are drawn in red and all other
                ' values in black.
                For jG = 1 To vS1.ActiveSheet.ColumnCount - 1

                    If Trim(xROW(jG + Row_Index)) = "" Then
                        Call setData(vS1, jG, i1, " ", "", False)

                    ElseIf IsNumeric(xROW(jG + Row_Index)) Then  '숫자인경우
                        If xROW(jG + Row_Index) < 0 And (getData(vS1, jG, 17) = "KG" Or getData(vS1, jG, 17) = "YD") Then

                            If getData(vS1, jG, 17) = "KG" Then
                                Call setData(vS1, jG, i1, Format(CDbl(Trim(xROW(jG + Row_Index))), "#,##0.00"), "", False)

                            ElseIf getData(vS1, jG, 17) = "YD" Then
                                Call setData(vS1, jG, i1, Format(CDbl(Trim(xROW(jG + Row_Index))), "#,##0"), "", False)
                            End If

                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, jG, i1, jG).ForeColor = Color.Red

                        ElseIf xROW(jG + Row_Index) >= 0 And (getData(vS1, jG, 17) = "KG" Or getData(vS1, jG, 17) = "YD") Then
                            If getData(vS1, jG, 17) = "KG" Then
                                Call setData(vS1, jG, i1, Format(CDbl(Trim(xROW(jG + Row_Index))), "#,##0.00"), "", False)
                            ElseIf getData(vS1, jG, 17) = "YD" Then
                                Call setData(vS1, jG, i1, Format(CDbl(Trim(xROW(jG + Row_Index))), "#,##0"), "", False)
                            End If

                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, jG, i1, jG).ForeColor = Color.Black
                        Else
                            Call setData(vS1, jG, i1, Trim(xROW(jG + Row_Index)), "", False)
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, jG, i1, jG).ForeColor = Color.Black
                        End If
                    Else
                        Call setData(vS1, jG, i1, Trim(xROW(jG + Row_Index)), "", False)
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, jG, i1, jG).ForeColor = Color.Black
                    End If
                Next jG

                ' Column offsets for the total-row labels depend on the sheet. Sheet 4 uses column
                ' 2 for the S/# total. Sheet 5 uses column 0. Other sheets use column 3 for the
                ' S/# total and column 2 for the subtotal, and grand totals start at column 0 on
                ' every sheet.
                Dim Row_Start_Index As Integer = 0
                Dim Row_Start_Index_TT As Integer = 0
                Dim Row_Start_Index_TT1 As Integer = 0
                Dim Row_Start_Index_TT1_FOOT As Integer = 0

                If vS1.ActiveSheetIndex = "4" Then
                    Row_Start_Index = 2
                    Row_Start_Index_TT1 = 0
                    Row_Start_Index_TT1_FOOT = 0
                ElseIf vS1.ActiveSheetIndex = "5" Then
                    Row_Start_Index = 0
                    Row_Start_Index_TT1_FOOT = 0
                Else
                    Row_Start_Index = 3
                    Row_Start_Index_TT = 2
                    Row_Start_Index_TT1 = 0
                    Row_Start_Index_TT1_FOOT = 0
                End If
                '=================================
                If vS1.ActiveSheetIndex = "0" Or vS1.ActiveSheetIndex = "1" Or vS1.ActiveSheetIndex = "2" Or vS1.ActiveSheetIndex = "3" Then
                    If Trim(xROW("WD_GUBN")) = "ZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index, i1, Row_Start_Index).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index, i1, "S/#계", "", False)
                        Call setData(vS1, Row_Start_Index + 2, i1, "  ", "", False)

                    ElseIf Trim(xROW("WD_GUBN")) = "ZZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT, i1, Row_Start_Index_TT).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index_TT, i1, "소 계", "", False)
                        Call setData(vS1, Row_Start_Index_TT + 1, i1, "   ", "", False)
                        Call setData(vS1, Row_Start_Index_TT + 3, i1, "   ", "", False)


                    ElseIf Trim(xROW("WD_GUBN")) = "ZZZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1, i1, Row_Start_Index_TT1).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index_TT1, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 1, i1, "합 계", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 2, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 3, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 5, i1, "    ", "", False)

                    ElseIf Trim(xROW("WD_GUBN")) = "ZZZZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1_FOOT, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1_FOOT, i1, Row_Start_Index_TT1_FOOT).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index_TT1_FOOT, i1, "     ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 1, i1, "전체합계", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 2, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 3, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 5, i1, "    ", "", False)
                    End If
                ElseIf vS1.ActiveSheetIndex = "4" Then
                    If Trim(xROW("WD_GUBN")) = "ZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index, i1, Row_Start_Index).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index, i1, "S/#계", "", False)
                        Call setData(vS1, Row_Start_Index + 2, i1, "  ", "", False)

                    ElseIf Trim(xROW("WD_GUBN")) = "ZZZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1, i1, Row_Start_Index_TT1).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index_TT1, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 1, i1, "합 계", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 2, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 4, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1 + 5, i1, "    ", "", False)


                    ElseIf Trim(xROW("WD_GUBN")) = "ZZZZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1_FOOT, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1_FOOT, i1, Row_Start_Index_TT1_FOOT).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index_TT1_FOOT, i1, "     ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 1, i1, "전체합계", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 2, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 4, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 5, i1, "    ", "", False)
                    End If
                Else
                    ' Sheet 5, and any other index, puts the S/# total label one column right of
                    ' its offset and blanks the offset column itself. It handles only the five-Z
                    ' and eight-Z markers.
                    If Trim(xROW("WD_GUBN")) = "ZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index, i1, Row_Start_Index).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index, i1, "   ", "", False)
                        Call setData(vS1, Row_Start_Index + 1, i1, "S/#계", "", False)
                        Call setData(vS1, Row_Start_Index + 3, i1, "    ", "", False)


                    ElseIf Trim(xROW("WD_GUBN")) = "ZZZZZZZZ" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1_FOOT, i1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i1, Row_Start_Index_TT1_FOOT, i1, Row_Start_Index_TT1_FOOT).HorizontalAlignment = CellHorizontalAlignment.Center
                        Call setData(vS1, Row_Start_Index_TT1_FOOT, i1, "     ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 1, i1, "전체합계", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 3, i1, "    ", "", False)
                        Call setData(vS1, Row_Start_Index_TT1_FOOT + 5, i1, "    ", "", False)
                    End If

                End If

                '=================================
                '그룹변경 체크용
                xJNAME = Trim(xROW(Row_Index + 1))

                ' Column 0 uses the Always merge policy, which joins equal adjacent texts. After
                ' every 60 rows, the block from jR to i1 gets a trailing space appended on
                ' even-numbered blocks and is left unchanged on odd-numbered ones, so adjacent
                ' blocks hold different text and cannot merge across the boundary. For example,
                ' with pROW 18, i1 = 77 ends block 0 (77 - 18 + 1 = 60) and rows 18 to 77 get the
                ' space; i1 = 137 ends block 1 and rows 78 to 137 stay unchanged.
                If i1 > pROW Then
                    If (i1 - pROW + 1) Mod 60 = 0 Then

                        Dim xSpace As String = ""
                        If (jcnt Mod 2) = 0 Then
                            xSpace = " "
                            For jR = jR To i1
                                Call setData(vS1, 0, jR, getData(vS1, 0, jR) & xSpace, "", False)   '20130727
                            Next
                        Else
                            For jR = jR To i1
                                Call setData(vS1, 0, jR, getData(vS1, 0, jR), "", False)   '20130727
                            Next
                        End If

                        jR = i1 + 1
                        jcnt += 1
                    End If
                End If

                i1 = i1 + 1

            Next
            ' The last, partial block (rows jR to i1 - 1) gets the same alternating treatment, so
            ' it differs from the block before it.
            If i1 > pROW Then

                Dim xSpace As String = ""
                If (jcnt Mod 2) = 0 Then
                    xSpace = " "
                    For jR = jR To i1 - 1
                        Call setData(vS1, 0, jR, getData(vS1, 0, jR) & xSpace, "", False)   '20130727
                    Next
                Else
                    For jR = jR To i1 - 1
                        Call setData(vS1, 0, jR, getData(vS1, 0, jR), "", False)   '20130727
                    Next
                End If

                jR = i1 + 1
                jcnt += 1
            End If

            ' Row heights are reapplied from pROW to the last non-empty row, which covers the
            ' style row that received the first result.
            For i2 As Integer = CInt(pROW) To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(i2, RHEIGHT)
            Next


            ' The header is redrawn after filling, so the title reflects the filters that were
            ' used for this result.
            Call HEADER_SETTING("")

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            Call SPR_END(vS1)
            Return True
        Catch ex As Exception
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the report title into one cell above the data. The title joins the selection-flag
    ''' text (cPSEL_DTAIL2, then cPSEL_DTAIL1, separated by a dot), the filter names and a fixed
    ''' suffix. The cell is row 10, and its column depends on the sheet: 2 for sheet 5, 3 for sheet
    ''' 4 and 4 otherwise.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")

        Dim tStr1 As String, tTitle As String = ""

        If objPSEL(1) = True Then
            If tTitle = "" Then tTitle += cPSEL_DTAIL2 Else tTitle += "." & cPSEL_DTAIL2 '작업구분
        End If
        If objPSEL(0) = True Then
            If tTitle = "" Then tTitle += cPSEL_DTAIL1 Else tTitle += "." & cPSEL_DTAIL1 '작업구분
        End If

        ' The left-hand criteria block in column 0 is written first. The title column is always 2
        ' or greater, so the two never overlap.
        Call LEFT_HEADER_SET()
        Dim HCol As Integer, HRow As Integer

        HRow = 10
        If vS1.ActiveSheetIndex = "5" Then
            HCol = 2
        Else
            If vS1.ActiveSheetIndex = "4" Then
                HCol = 3
            Else
                HCol = 4
            End If

        End If

        Dim OOTEAM As String = "", xTitle1 As String = ""
        OOTEAM = objPERSON.Data

        ' The business-unit name is shown only when no department is chosen; otherwise the
        ' department name takes its place. For example, with VN 사업부 selected, no department and
        ' team X, the result is " VN 사업부 X".
        xTitle1 = IIf(objPOTCD.Data <> "", "", " " & OBJ_OH.Text) & _
                  IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, "") & _
                  IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & _
                  IIf(objSALESDIVISION.Code <> "", " " & objSALESDIVISION.Data, "") & _
                  IIf(OOTEAM <> "", " " & OOTEAM, "")

        tStr1 = "부서별 원단 보관일수 전체체크"


        Call setData(vS1, HCol, HRow, tTitle & IIf(xTitle1 <> "", WORDCONV_LAN(xTitle1), "") & " " & tStr1, "", False)

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(HRow, HCol)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size comes from REPORT_HEADER_FONT_SIZE, based on the length of the text
            ' actually written, so longer titles can get a different size.
            .Font = New System.Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, HCol, HRow))), Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
        End With

    End Sub
    Private Sub LEFT_HEADER_SET()
        ' Fills rows 0 to 14 of column 0 with "label : value" lines, translating each label
        ' through WORDCONV_LAN.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        Dim tWSEL1 As String, tTITLE As String

        ' objWCHK index 1 or 2 selects cWCHK1 or cWCHK2; any other index, including the default 3,
        ' selects cWCHK3.
        If objWCHK.SelectIndex = 1 Then
            tWSEL1 = cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            tWSEL1 = cWCHK2
        Else
            tWSEL1 = cWCHK3
        End If


        tTITLE = cPsel1 + "." + cPsel2

        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1, "", False)
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE, ""), "", False)
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()), "", False)
        ' When Pub.SAN equals cPEACESAN, the author line shows cADMIN instead of the user name.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)

        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1, "", False)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & cNATION2, "", False)
        ' Shows the chosen objJSEL text when its selected value is non-empty, and the constant
        ' cJSEL3 otherwise.
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & IIf(CStr(objJSEL.SelectedValue) <> "", " " + WORDCONV_LAN(objJSEL.Text), cJSEL3), "", False)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3, "", False)

        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(tTITLE), "", False)
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3, "", False)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & tWSEL1, "", False)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK3, "", False)

        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR1, "", False)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3, "", False)

        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & "VIETNAM", "", False)

        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        ' This size 4 font replaces the 4.5 set in FORM_INIT for the top rows of column 0 each
        ' time the header is redrawn.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub
    ''' <summary>
    ''' Requirements grow with the sheet index. Sheet 0 needs nothing. Sheet 1 needs a business unit
    ''' other than index 2, sheet 2 adds a department, sheet 3 a team, sheet 4 objSALESDIVISION and
    ''' sheet 5 objPERSON. The first missing item is reported and focused, and False stops the
    ''' search.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            Select Case vS1.ActiveSheetIndex
                Case 1
                    If OBJ_OH.SelectedIndex = 2 Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : OBJ_OH.Focus() : Return False
                    End If

                Case 2
                    If OBJ_OH.SelectedIndex = 2 Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : OBJ_OH.Focus() : Return False
                    Else
                        If objPOTCD.Data = "" Then
                            MsgBoxEx("[부서]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objPOTCD.Focus() : Return False
                        End If
                    End If
                Case 3
                    If OBJ_OH.SelectedIndex = 2 Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : OBJ_OH.Focus() : Return False
                    Else
                        If objPOTCD.Data = "" Then
                            MsgBoxEx("[부서]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objPOTCD.Focus() : Return False
                        Else
                            If objTEAM.Data = "" Then
                                MsgBoxEx("[팀]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objTEAM.Focus() : Return False
                            End If
                        End If
                    End If
                Case 4
                    If OBJ_OH.SelectedIndex = 2 Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : OBJ_OH.Focus() : Return False
                    Else
                        If objPOTCD.Data = "" Then
                            MsgBoxEx("[부서]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objPOTCD.Focus() : Return False

                        Else
                            If objTEAM.Data = "" Then
                                MsgBoxEx("[팀]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objTEAM.Focus() : Return False

                            Else
                                If objSALESDIVISION.Data = "" Then
                                    MsgBoxEx("[과]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objSALESDIVISION.Focus() : Return False
                                End If
                            End If
                        End If
                    End If
                Case 5
                    If OBJ_OH.SelectedIndex = 2 Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : OBJ_OH.Focus() : Return False
                    Else
                        If objPOTCD.Data = "" Then
                            MsgBoxEx("[부서]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objPOTCD.Focus() : Return False
                        Else
                            If objTEAM.Data = "" Then
                                MsgBoxEx("[팀]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objTEAM.Focus() : Return False
                            Else
                                If objSALESDIVISION.Data = "" Then
                                    MsgBoxEx("[과]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objSALESDIVISION.Focus() : Return False
                                Else
                                    If objPERSON.Data = "" Then
                                        MsgBoxEx("[담당]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "") : objPERSON.Focus() : Return False
                                    End If
                                End If
                            End If
                        End If
                    End If
            End Select

            Return True

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function
    '2013064
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        ' Only tsbMain5 acts: it refreshes the print settings for the active sheet and then prints
        ' that sheet. The other buttons do nothing here.
        Dim xROW As Long = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then

        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub
    ''' <summary>
    ''' Loads the template workbook into vS1. A load failure is shown as a message and not rethrown,
    ''' so FORM_INIT continues with whatever the grid holds.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        'Open file
        Dim x1 As String = filename
        Try
            vS1.Open(x1)
        Catch ex As Exception
            MsgBoxEx(ex.Message, 0, Nothing, Nothing, Nothing, "", "", "").ToString()

        End Try
    End Sub
    Private Sub form_print_setting_VS1()

        Try

            ' When no settings row matches REPORT_NAME, the method returns without touching pi,
            ' and tlbMain_Click still prints with the sheet's existing PrintInfo.
            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" + xREPORT_NAME + "' ") = False Then
                Exit Sub
            End If

            Dim smartRulesCollection As New SmartPrintRulesCollection
            ' Smart print scales from 1.0 down to 0.1 in 0.01 steps, best-fits columns and may
            ' switch to landscape, so one page holds the full width (SmartPrintPagesWide 1).
            smartRulesCollection.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            smartRulesCollection.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))  'This will perform best fit on the columns
            'This will insure to print landscape whichever gives the best fit
            smartRulesCollection.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            With pi
                .SmartPrintRules = smartRulesCollection
                .ZoomFactor = 1.0
                .FirstPageNumber = 1
                .PrintType = CType(1, FarPoint.Win.Spread.PrintType)
                .PageOrder = CType(2, FarPoint.Win.Spread.PrintPageOrder)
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
                .ShowColumnFooterEachPage = True                                      ' 20141015
                .ShowTitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowSubtitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Repetition starts at row 0 and ends at the stored REPEATROWEND, so the header
                ' rows above the data repeat on every printed page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = CType(0, FarPoint.Win.Spread.PdfWriteMode)
                .PdfWriteTo = CType(0, FarPoint.Win.Spread.PdfWriteTo)

                ' Margins, repeated rows, orientation and centering come from the settings row
                ' loaded by SEARCH_REPORT.
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING
                ' FarPoint footer codes: /r right-aligns, /fz sets size 8, and /p of /pc prints
                ' the page number and page count.
                .Footer = "/r /fz" + Chr(34) + "8" + Chr(34) + " Page /p of /pc"

                ' This later assignment wins, so the print dialog is shown together with the
                ' preview.
                .ShowPrintDialog = True

            End With

            ' The shared pi object is attached to whichever sheet is active at print time.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub

End Class
